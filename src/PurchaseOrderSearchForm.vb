' Lists purchase orders from a SQL Server Compact database for a date range, an order type or
' status filter and an optional keyword, and lets the user open, print, convert, close, delete or
' export them. RefreshOrders copies the filter controls into fields and starts LoadGridWorker. Its
' DoWork builds ObjDatatable off the UI thread and derives a Status text for each row, and
' RunWorkerCompleted binds that shared table to OrdersGrid and fills the totals. Single and bulk
' deletes go through DeleteSingleRow, and closes through MarkAsCLOSED; both work in a transaction
' on the shared cconn connection and then reload. The SelectAllCheckBox handler is detached while
' a load runs and reattached when it completes. A close requested during a load is put off until
' the completion handler runs.
Imports OfficeOpenXml
Imports OfficeOpenXml.Style
Imports System.Data.SqlServerCe

Public Class PurchaseOrderSearchForm
#Region " Variable declaration "

    ''' <summary>
    ''' Read once when the form is constructed; the background load opens its own connection from
    ''' it, while writes go through cconn below.
    ''' </summary>
    Private sConnectionString As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Shared by DeleteSingleRow and MarkAsCLOSED, which open it at the start of each operation and
    ''' close it after commit or rollback, so only one such operation can use it at a time.
    ''' </summary>
    Private cconn As New SqlCeConnection(sConnectionString)
    ''' <summary>
    ''' Replaced on every load by DoWork on the worker thread, then read on the UI thread by
    ''' binding, cell formatting, the totals and export; it must not be touched while LoadGridWorker
    ''' is busy.
    ''' </summary>
    Dim ObjDatatable As DataTable
    ''' <summary>
    ''' Id of the order last clicked or acted on, taken from grid cell 12; it is handed to other
    ''' forms through DashboardForm.DocumentNumber.
    ''' </summary>
    Friend _selectedOrderId As String = String.Empty
    Friend _lastOrderName As String = String.Empty
    ''' <summary>
    ''' Set by FormClosing when a close arrives during a load, so that RunWorkerCompleted closes the
    ''' form instead of binding the results.
    ''' </summary>
    Dim DoClose As Boolean = False
    ''' <summary>
    ''' These four fields are the snapshot RefreshOrders takes from the controls, so DoWork never
    ''' reads controls from the background thread.
    ''' </summary>
    Dim sSearchKeyword As String = String.Empty
    Dim sFilterType As String = String.Empty
    Dim sFrom As Date
    Dim sTo As Date
    ''' <summary>
    ''' Set in Shown when the export role is missing; ExportButton_Click returns at once while it is
    ''' True.
    ''' </summary>
    Dim isEdition As Boolean = False
    ''' <summary>
    ''' Records whether SelectGridCheckBox last checked every row, so each call toggles;
    ''' RefreshOrders resets it to False because a reload clears all checkboxes.
    ''' </summary>
    Dim bFlag As Boolean = False
    ''' <summary>
    ''' Written only by DeleteSingleRow: False on entry and True only after its transaction commits,
    ''' so the bulk delete can count real deletions.
    ''' </summary>
    Dim lastDeleteDone As Boolean = False
#End Region

#Region " Form Load "

    ''' <summary>
    ''' Closes straight away when the user lacks the View right; otherwise it prepares the filters,
    ''' and that preparation triggers the first load.
    ''' </summary>
    Private Sub PurchaseOrderSearchForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(System.Windows.Forms.Application.ExecutablePath)
        Dim bView As Boolean = UserRights.IsAllowed("purchase_order", "View")
        If bView = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.Close()
            Exit Sub
        End If

        OrdersGrid.RowTemplate.Height = 35
        MessagePanel.Visible = False
        ' The status handler is detached so that choosing index 0 does not start a load before the
        ' period, and therefore the dates, have been set.
        RemoveHandler StatusFilterComboBox.SelectedIndexChanged, AddressOf StatusFilterComboBox_SelectedIndexChanged
        StatusFilterComboBox.SelectedIndex = 0
        ' Changing the index from its unset state raises PeriodComboBox_SelectedIndexChanged,
        ' which fills both date pickers and calls RefreshOrders; that makes this line the form's
        ' first load.
        PeriodComboBox.SelectedIndex = 3
        AddHandler StatusFilterComboBox.SelectedIndexChanged, AddressOf StatusFilterComboBox_SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' Runs on the worker thread and reads only the snapshot fields. It picks one of eight queries
    ''' depending on whether there is a keyword and on the filter value. The values Open, Closed and
    ''' Overdue match no order type, so they take the Case Else query and are applied after the
    ''' Status column is computed.
    ''' </summary>
    Private Sub LoadGridWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles LoadGridWorker.DoWork
        Dim sSearchString As String = String.Empty
        ' Without a keyword only PurchaseOrders is read, so each order appears once and
        ' SupplierName is the name stored on the order.
        If sSearchKeyword = String.Empty Then
            Select Case sFilterType
                Case "GST"
                    sSearchString = "SELECT OrderType, OrderNo, TranDate, SupplierName, MobileNo, Address, State, GSTIN, TotalAmount, ValidTill, Id, isClosed, ShowStatus from PurchaseOrders where Deleted = 0 and TranDate >= @FromDate and TranDate < @ToDate and OrderType = 'GST' Order By TranDate Desc, Id Desc"
                Case "Non GST"
                    sSearchString = "SELECT OrderType, OrderNo, TranDate, SupplierName, MobileNo, Address, State, GSTIN, TotalAmount, ValidTill, Id, isClosed, ShowStatus from PurchaseOrders where Deleted = 0 and TranDate >= @FromDate and TranDate < @ToDate and OrderType = 'Non GST' Order By TranDate Desc, Id Desc"
                Case "Bill of Supply"
                    sSearchString = "SELECT OrderType, OrderNo, TranDate, SupplierName, MobileNo, Address, State, GSTIN, TotalAmount, ValidTill, Id, isClosed, ShowStatus from PurchaseOrders where Deleted = 0 and TranDate >= @FromDate and TranDate < @ToDate and OrderType = 'Bill of Supply' Order By TranDate Desc, Id Desc"
                Case Else
                    sSearchString = "SELECT OrderType, OrderNo, TranDate, SupplierName, MobileNo, Address, State, GSTIN, TotalAmount, ValidTill, Id, isClosed, ShowStatus from PurchaseOrders where Deleted = 0 and TranDate >= @FromDate and TranDate < @ToDate Order By TranDate Desc, Id Desc"
            End Select
        Else
            ' With a keyword the order is joined to its non-deleted particulars so item names and
            ' descriptions can match. Each matching particular yields its own row, which is why
            ' duplicates are removed below. An order with no live particulars cannot match at all.
            ' The supplier name comes from SupplierRegister through a left join, so it is DBNull
            ' when no supplier row exists.
            Select Case sFilterType
                Case "GST"
                    sSearchString = "SELECT P.OrderType, P.OrderNo, P.TranDate, S.CompanyName AS SupplierName, P.MobileNo, P.Address, P.State, P.GSTIN, P.TotalAmount, P.ValidTill, P.Id, P.isClosed, P.ShowStatus from PurchaseOrderParticulars PP, PurchaseOrders P LEFT OUTER JOIN SupplierRegister S ON P.SupplierId = S.Id WHERE P.Deleted = 0 and P.Id = PP.OrderTranId and PP.Deleted = 0 and P.TranDate >= @FromDate and P.TranDate < @ToDate and P.OrderType = 'GST' and (S.CompanyName like @SearchWord or P.OrderNo like @SearchWord or PP.ItemName like @SearchWord or P.Address like @SearchWord or PP.Description like @SearchWord or P.Remarks like @SearchWord) Order By P.TranDate Desc, P.Id Desc"
                Case "Non GST"
                    sSearchString = "SELECT P.OrderType, P.OrderNo, P.TranDate, S.CompanyName AS SupplierName, P.MobileNo, P.Address, P.State, P.GSTIN, P.TotalAmount, P.ValidTill, P.Id, P.isClosed, P.ShowStatus from PurchaseOrderParticulars PP, PurchaseOrders P LEFT OUTER JOIN SupplierRegister S ON P.SupplierId = S.Id WHERE P.Deleted = 0 and P.Id = PP.OrderTranId and PP.Deleted = 0 and P.TranDate >= @FromDate and P.TranDate < @ToDate and P.OrderType = 'Non GST' and (S.CompanyName like @SearchWord or P.OrderNo like @SearchWord or PP.ItemName like @SearchWord or P.Address like @SearchWord or PP.Description like @SearchWord or P.Remarks like @SearchWord) Order By P.TranDate Desc, P.Id Desc"
                Case "Bill of Supply"
                    sSearchString = "SELECT P.OrderType, P.OrderNo, P.TranDate, S.CompanyName AS SupplierName, P.MobileNo, P.Address, P.State, P.GSTIN, P.TotalAmount, P.ValidTill, P.Id, P.isClosed, P.ShowStatus from PurchaseOrderParticulars PP, PurchaseOrders P LEFT OUTER JOIN SupplierRegister S ON P.SupplierId = S.Id WHERE P.Deleted = 0 and P.Id = PP.OrderTranId and PP.Deleted = 0 and P.TranDate >= @FromDate and P.TranDate < @ToDate and P.OrderType = 'Bill of Supply' and (S.CompanyName like @SearchWord or P.OrderNo like @SearchWord or PP.ItemName like @SearchWord or P.Address like @SearchWord or PP.Description like @SearchWord or P.Remarks like @SearchWord) Order By P.TranDate Desc, P.Id Desc"
                Case Else
                    sSearchString = "SELECT P.OrderType, P.OrderNo, P.TranDate, S.CompanyName AS SupplierName, P.MobileNo, P.Address, P.State, P.GSTIN, P.TotalAmount, P.ValidTill, P.Id, P.isClosed, P.ShowStatus from PurchaseOrderParticulars PP, PurchaseOrders P LEFT OUTER JOIN SupplierRegister S ON P.SupplierId = S.Id WHERE P.Deleted = 0 and P.Id = PP.OrderTranId and PP.Deleted = 0 and P.TranDate >= @FromDate and P.TranDate < @ToDate and (S.CompanyName like @SearchWord or P.OrderNo like @SearchWord or PP.ItemName like @SearchWord or P.Address like @SearchWord or PP.Description like @SearchWord or P.Remarks like @SearchWord) Order By P.TranDate Desc, P.Id Desc"
            End Select
        End If

        Using conn As New SqlCeConnection(sConnectionString)
            Using command As New SqlCeCommand(sSearchString, conn)
                With command
                    ' The upper bound is the day after ToDate, compared with "<", so the whole
                    ' last day is included. For example, a range of the 1st to the 31st matches
                    ' TranDate from the 1st at 00:00 up to, but not including, the following 1st
                    ' at 00:00.
                    .Parameters.AddWithValue("FromDate", sFrom)
                    .Parameters.AddWithValue("ToDate", sTo.AddDays(1))
                    ' The keyword is wrapped in % so LIKE matches it anywhere; "bolt" becomes
                    ' "%bolt%". Any % or _ the user types also acts as a wildcard.
                    .Parameters.AddWithValue("@SearchWord", "%" & sSearchKeyword & "%")
                End With
                Using dataAdapter As New SqlCeDataAdapter(command)
                    ObjDatatable = New DataTable()
                    dataAdapter.Fill(ObjDatatable)
                End Using
            End Using
        End Using

        'Add column to store new value
        If Not ObjDatatable.Columns.Contains("Status") Then
            ' DoWork always creates a new table, so this column is always added. It holds the
            ' derived status text and stays DBNull for rows whose ShowStatus is false.
            ObjDatatable.Columns.Add("Status", GetType(String))
        End If

        'Remove Duplicate Rows
        Dim sID As String = String.Empty
        ' Rows of one order sit next to each other because the query sorts by TranDate and then
        ' Id, so comparing each row only with the previous kept Id is enough. The loop walks
        ' backwards so RemoveAt never shifts rows that have not been visited yet. Example: Ids 7,
        ' 7, 5 are seen as 5 (kept), 7 (kept) and 7 (removed).
        If Not sSearchKeyword = String.Empty Then
            For i As Integer = ObjDatatable.Rows.Count - 1 To 0 Step -1
                If sID = String.Empty Then
                    sID = ObjDatatable.Rows(i)("Id")
                Else
                    If sID = ObjDatatable.Rows(i)("Id").ToString Then
                        ObjDatatable.Rows.RemoveAt(i)
                    Else
                        sID = ObjDatatable.Rows(i)("Id").ToString
                    End If
                End If
            Next
        End If

        'Apply Rules
        Dim i2 As Integer = 0
        ' i2 follows the For Each position, so Rows(i2) is the current row. A row with isClosed
        ' set becomes CLOSED, and an open row whose ValidTill is before today becomes OVERDUE with
        ' the day count. Otherwise it is OPEN. For example, ValidTill on the 10th and Now on the
        ' 15th at 14:00 give a difference of 5 days 14 hours, so Days is 5 and the text is
        ' "OVERDUE (5 days)". ValidTill equal to today stays OPEN.
        For Each row As DataRow In ObjDatatable.Rows
            If row("ShowStatus") Then
                If row("isClosed") Then
                    ObjDatatable.Rows(i2)("Status") = "CLOSED"
                Else
                    If CDate(row("ValidTill")) < Now.Date Then
                        ObjDatatable.Rows(i2)("Status") = "OVERDUE (" & (Now - CDate(ObjDatatable.Rows(i2)("ValidTill"))).Days & " days)"
                    Else
                        ObjDatatable.Rows(i2)("Status") = "OPEN"
                    End If
                End If
            End If
            i2 += 1
        Next

        'Filter GRID
        Select Case sFilterType
            ' Each status filter passes DeleteFilteredRows an expression naming the rows to drop:
            ' those with any other status, and those with no status at all. AcceptChanges then
            ' completes the pending deletions before the grid binds. The order-type filters need
            ' nothing here because their SQL already applied them.
            Case "Open"
                AppUtilities.DeleteFilteredRows(ObjDatatable, "Status IS NULL or Status = 'CLOSED' OR Status like 'OVERDUE%'")
                ObjDatatable.AcceptChanges()
            Case "Closed"
                AppUtilities.DeleteFilteredRows(ObjDatatable, "Status IS NULL or Status = 'OPEN' OR Status like 'OVERDUE%'")
                ObjDatatable.AcceptChanges()
            Case "Overdue"
                AppUtilities.DeleteFilteredRows(ObjDatatable, "Status IS NULL or Status = 'CLOSED' OR Status = 'OPEN'")
                ObjDatatable.AcceptChanges()
        End Select
    End Sub

    Private Sub LoadGridWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles LoadGridWorker.RunWorkerCompleted
        ' This runs on the UI thread. When a close was deferred, the form closes now and the
        ' results are never bound; the flag is reset for any later use of the form.
        If DoClose Then
            ' A disabled form does not close under Mono.
            Me.Enabled = True
            Me.Close()
            DoClose = False
            Exit Sub
        End If

        LoadingPicture.Visible = False
        ' On failure the grid stays hidden from RefreshOrders and no rows are bound. The
        ' select-all handler is still reattached so the next load's RemoveHandler has something to
        ' remove.
        If e.Error IsNot Nothing Then
            AddHandler SelectAllCheckBox.CheckedChanged, AddressOf SelectAllCheckBox_CheckedChanged
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        'Show Rows in list from ObjDatatable
        OrdersGrid.Columns(11).DefaultCellStyle.FormatProvider = System.Globalization.CultureInfo.GetCultureInfo("en-IN")
        OrdersGrid.RowTemplate.Height = 35
        ' The cell indexes used across the form assume column 0 is the SelectAll checkbox and
        ' column 1 the serial number, with the table's columns following in query order. That puts
        ' SupplierName at 5, ValidTill at 11, Id at 12, isClosed at 13, ShowStatus at 14 and
        ' Status at 15. Hiding 12 to 14 keeps those values readable from the cells without showing
        ' them.
        OrdersGrid.DataSource = ObjDatatable
        OrdersGrid.ClearSelection()
        OrdersGrid.Columns(12).Visible = False
        OrdersGrid.Columns(13).Visible = False
        OrdersGrid.Columns(14).Visible = False

        'Records Message
        If ObjDatatable.Rows.Count <= 0 Then
            ' With no rows, the bulk links and the select-all box are hidden too, because they act
            ' on grid rows.
            NoRecordsPicture.Visible = True
            OrdersGrid.Visible = False
            SelectAllCheckBox.Visible = False
            SelectAllLink.Visible = False
            DeleteLink.Visible = False
            ClosedLink.Visible = False
        Else
            NoRecordsPicture.Visible = False
            OrdersGrid.Visible = True
            SelectAllCheckBox.Visible = True
            SelectAllLink.Visible = True
            DeleteLink.Visible = True
            ClosedLink.Visible = True
        End If

        ' This restores the handler RefreshOrders detached, so the handler stays attached once
        ' between loads.
        AddHandler SelectAllCheckBox.CheckedChanged, AddressOf SelectAllCheckBox_CheckedChanged

        'Total Amount
        Dim nSTotal As Decimal = IIf(IsDBNull(ObjDatatable.Compute("SUM(TotalAmount)", "")), "0", ObjDatatable.Compute("SUM(TotalAmount)", ""))
        ' SUM gives DBNull when there are no rows, hence the fallback to 0. IIf evaluates both
        ' branches, so Compute runs twice. The en-IN culture groups digits in lakhs, so 1234567.5
        ' is shown as 12,34,567.50.
        TotalLabel.Text = "Total : " & Defaults.CurrencySymbol & " " & nSTotal.ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN"))

        'OPEN / OVERDUE / Closed
        Dim iCount As Integer = IIf(IsDBNull(ObjDatatable.Compute("Count(Id)", "Status = 'CLOSED'")), "0", ObjDatatable.Compute("Count(Id)", "Status = 'CLOSED'"))
        ' The counts cover only the loaded rows, so under a status filter the other two labels
        ' show 0. OVERDUE is matched with LIKE because its text carries the day count.
        ClosedLabel.Text = "Closed : " & iCount
        iCount = IIf(IsDBNull(ObjDatatable.Compute("Count(Id)", "Status = 'OPEN'")), "0", ObjDatatable.Compute("Count(Id)", "Status = 'OPEN'"))
        OpenLabel.Text = "Open : " & iCount
        iCount = IIf(IsDBNull(ObjDatatable.Compute("Count(Id)", "Status like 'OVERDUE%'")), "0", ObjDatatable.Compute("Count(Id)", "Status like 'OVERDUE%'"))
        OverdueLabel.Text = "Overdue : " & iCount
    End Sub

    ''' <summary>
    ''' Every filter change and every successful delete or close ends up here. While a load is
    ''' running, the request is refused with a message rather than queued.
    ''' </summary>
    Friend Sub RefreshOrders()

        'Loads the grid in the background with the current filter values

        If LoadGridWorker.IsBusy Then
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' The filter and dates are copied into fields before the worker starts, because DoWork
        ' must not read controls.
        sFilterType = StatusFilterComboBox.SelectedItem
        ' The handler is detached so that unchecking the box does not run SelectGridCheckBox;
        ' RunWorkerCompleted reattaches it.
        RemoveHandler SelectAllCheckBox.CheckedChanged, AddressOf SelectAllCheckBox_CheckedChanged
        SelectAllCheckBox.Checked = False
        bFlag = False

        ' Time parts are dropped here; DoWork adds one day to the end date so that day is
        ' included.
        sFrom = FromDatePicker.Value.Date
        sTo = ToDatePicker.Value.Date

        If Trim(KeywordTextBox.Text) = "" Then
            sSearchKeyword = String.Empty
        Else
            sSearchKeyword = Trim(KeywordTextBox.Text)
        End If

        LoadingPicture.Visible = True
        NoRecordsPicture.Visible = False
        OrdersGrid.Visible = False
        LoadGridWorker.RunWorkerAsync()

    End Sub

#End Region

#Region " OrdersGrid "

    ''' <summary>
    ''' The serial number is rewritten at paint time when it differs, so it follows the displayed order and
    ''' survives sorting.
    ''' </summary>
    Private Sub OrdersGrid_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles OrdersGrid.RowPrePaint
        ' Equals on two Objects is only True when the boxed types also match, so the value is
        ' stored as an Integer. Later paints of the same row then compare equal and do not write
        ' to the cell again.
        If e.RowIndex >= 0 AndAlso Not Equals(OrdersGrid.Rows(e.RowIndex).Cells(1).Value, e.RowIndex + 1) Then
            If Not Equals(OrdersGrid.Rows(e.RowIndex).Cells(1).Value, e.RowIndex + 1) Then OrdersGrid.Rows(e.RowIndex).Cells(1).Value = CInt(e.RowIndex + 1)
        End If
    End Sub

    Private Sub OrdersGrid_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles OrdersGrid.CellClick

        If e.RowIndex >= 0 Then

            'Open Context Menu Strip on cell click
            Dim srtposmouseX As Integer = MousePosition.X - Me.Location.X - 5
            ' The screen mouse position is turned into coordinates relative to the form by
            ' subtracting the form location and fixed offsets.
            Dim srtposmouseY As Integer = MousePosition.Y - Me.Location.Y - 23
            Dim strtpos As Point = New Point(srtposmouseX, srtposmouseY)
            ' Clicks on the checkbox column only toggle selection, so no menu opens there, but the
            ' Id below is still stored.
            If Not e.ColumnIndex = 0 Then RowContextMenu.Show(Me, strtpos)

            'Store Primary Key in Variable
            _selectedOrderId = OrdersGrid.Rows(e.RowIndex).Cells(12).Value.ToString

            ' Convert and Mark Closed are hidden for closed orders. A row without a status gives
            ' an empty string here, so both items stay visible.
            If OrdersGrid.Rows(e.RowIndex).Cells(15).Value.ToString = "CLOSED" Then
                ConvertToBillMenuItem.Visible = False
                MarkClosedMenuItem.Visible = False
            Else
                ConvertToBillMenuItem.Visible = True
                MarkClosedMenuItem.Visible = True
            End If

        End If
    End Sub

#End Region

#Region " Button Click "

    ''' <summary>
    ''' Needs the Add right. The stored Id is cleared before the order form opens; if the order form
    ''' is already showing, nothing happens.
    ''' </summary>
    Private Sub AddButton_Click(sender As System.Object, e As System.EventArgs) Handles AddButton.Click

        Dim bAdd As Boolean = UserRights.IsAllowed("purchase_order", "Add")
        If bAdd = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If PurchaseOrderForm.Visible = False Then
            DashboardForm.CallerForm = "Purchase Order Search"
            _selectedOrderId = String.Empty
            PurchaseOrderForm.Show(Me)
        Else
            Exit Sub
        End If

    End Sub

    Private Sub SearchButton_Click(sender As System.Object, e As System.EventArgs) Handles SearchButton.Click
        'Search when the user clicks the button

        RefreshOrders()

    End Sub

    Private Sub PurchaseOrderSearchForm_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        'Close this form when the user presses escape

        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If

        ' PageDown moves focus from the search controls to the grid so keyboard navigation of rows
        ' can begin.
        If e.KeyCode = Keys.PageDown Then
            OrdersGrid.Focus()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Reloads with the current filters and then puts the cursor in the keyword box.
    ''' </summary>
    Friend Sub FocusSearch()
        RefreshOrders()
        KeywordTextBox.Focus()
    End Sub

    Private Sub PurchaseOrderSearchForm_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Closing comes before FormClosing, which puts the close off while a worker runs; the form
        ' is kept for the close that follows.
        If LoadGridWorker.IsBusy Or SearchWorker.IsBusy Then Exit Sub

        'Release Resources
        ObjDatatable = Nothing

        'Dispose form
        MyBase.Dispose()

    End Sub

    Private Sub DeleteMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DeleteMenuItem.Click
        'Delete the current record

        If OrdersGrid.CurrentCell.RowIndex >= 0 Then
            ' The row is taken from the grid's current cell, and the supplier name from cell 5 is
            ' used only in the confirmation and log texts.
            _selectedOrderId = OrdersGrid.Rows(OrdersGrid.CurrentCell.RowIndex).Cells(12).Value.ToString
            DeleteSingleRow(_selectedOrderId, OrdersGrid.Rows(OrdersGrid.CurrentCell.RowIndex).Cells(5).Value.ToString, True)
        End If

    End Sub

    Private Sub DetailsMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DetailsMenuItem.Click

        ' The selected Id and the caller name are passed to the order form through DashboardForm
        ' before it is shown.
        If PurchaseOrderForm.Visible = False Then
            DashboardForm.DocumentNumber = _selectedOrderId
            DashboardForm.CallerForm = "Purchase Order Search"
            PurchaseOrderForm.Show(Me)
        End If

    End Sub

    Private Sub OrdersGrid_CellFormatting(ByVal sender As Object, ByVal e As DataGridViewCellFormattingEventArgs) Handles OrdersGrid.CellFormatting

        ' The bounds check skips header cells and indexes that are past the table while the grid
        ' is rebinding.
        If e.RowIndex < 0 OrElse e.RowIndex > ObjDatatable.Rows.Count - 1 Then Exit Sub

        ' DefaultView is used because sorting a grid bound to a DataTable sorts that view, so view
        ' index and grid row index refer to the same order.
        Dim drv As DataRowView = ObjDatatable.DefaultView(e.RowIndex)
        Select Case drv("Status").ToString
            Case "OPEN"
                Me.OrdersGrid.Rows(e.RowIndex).Cells(15).Style.ForeColor = Color.Green
            Case "CLOSED"
                Me.OrdersGrid.Rows(e.RowIndex).Cells(15).Style.ForeColor = Color.Red
        End Select

        ' OVERDUE is tested with Contains because its text includes the day count. Rows with no
        ' status keep the default colour.
        If drv("Status").ToString.Contains("OVERDUE") Then
            Me.OrdersGrid.Rows(e.RowIndex).Cells(15).Style.ForeColor = Color.OrangeRed
        End If

    End Sub

    Private Sub OrdersGrid_KeyDown(sender As Object, e As KeyEventArgs) Handles OrdersGrid.KeyDown

        ' Enter opens the current order and is marked handled so it does not also move to the next
        ' row. Delete goes through the same confirmed single delete as the menu.
        If e.KeyCode = Keys.Enter Then
            If OrdersGrid.CurrentCell.RowIndex >= 0 Then
                If PurchaseOrderForm.Visible = False Then
                    _selectedOrderId = OrdersGrid.Rows(OrdersGrid.CurrentCell.RowIndex).Cells(12).Value.ToString
                    DashboardForm.CallerForm = "Purchase Order Search"
                    DashboardForm.DocumentNumber = _selectedOrderId
                    PurchaseOrderForm.Show(Me)
                End If
                e.Handled = True
            End If
        End If

        If e.KeyCode = Keys.Delete Then
            If OrdersGrid.CurrentCell.RowIndex >= 0 Then
                _selectedOrderId = OrdersGrid.Rows(OrdersGrid.CurrentCell.RowIndex).Cells(12).Value.ToString
                DeleteSingleRow(_selectedOrderId, OrdersGrid.Rows(OrdersGrid.CurrentCell.RowIndex).Cells(5).Value.ToString, True)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Used for single and bulk deletes. showMsg False skips the confirmation, the passcode, the
    ''' success message and the refresh, so the bulk caller asks and refreshes once.
    ''' </summary>
    Private Sub DeleteSingleRow(ByVal sID As String, ByVal sToName As String, showMsg As Boolean)
        ' Resetting the flag first means any early exit, whether from a denied right, a declined
        ' prompt or a failed statement, leaves it False for the bulk caller.
        lastDeleteDone = False

        'Check Access Rights
        Dim bDelete As Boolean = UserRights.IsAllowed("purchase_order", "Delete")
        If bDelete = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If showMsg Then
            ' Button2 makes No the default, so pressing Enter on the prompt cancels the delete.
            If MessageBox.Show(String.Format("Are you sure to delete purchase order issued to '{0}'?" & Environment.NewLine & Environment.NewLine & "Warning : You won't be able to undo this change.", sToName), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                Exit Sub
            End If
        End If

        'Execute code after user confirmation
        If showMsg AndAlso DashboardForm.ApprovalCode <> String.Empty Then
            ' The passcode is asked only when an approval code is configured, the order form is
            ' not open and this is a single delete; the bulk caller asks once itself.
            If Not PurchaseOrderForm.Visible = True Then
                Dim frmnew As New PasscodeForm
                Dim dlgresult As DialogResult
                dlgresult = frmnew.ShowDialog()
                If dlgresult = DialogResult.OK Then
                    GoTo execute
                Else
                    Exit Sub
                End If
            End If
        End If

execute:
        ' All five statements share one transaction, so either the order and all its linked rows
        ' go or none do.
        cconn.Open()
        Dim PaymentId As String = String.Empty
        Dim sqlTrans As SqlCeTransaction
        sqlTrans = cconn.BeginTransaction()

        ' The payment Id must be read before PaymentRegister rows are deleted, because the
        ' AccountRegister entries are keyed by it. Only the first matching payment's Id is kept.
        Using cmd1 As New SqlCeCommand()
            With cmd1
                .Transaction = sqlTrans
                .Connection = cconn
                .CommandType = CommandType.Text
                .CommandText = "Select Id from PaymentRegister where POrderId = @Id"
                .Parameters.AddWithValue("@Id", sID)
                Using reader = .ExecuteReader
                    If reader.Read AndAlso Not reader("Id") Is DBNull.Value Then
                        PaymentId = reader("Id").ToString
                    End If
                End Using
            End With
        End Using

        'Delete all information from DB
        Using objCmd As SqlCeCommand = New SqlCeCommand
            ' Each of the following deletes handles failure the same way. It rolls back everything
            ' done so far and closes the connection (state 1 is Open). It then shows an error and
            ' logs the start of the exception text, leaving lastDeleteDone False.
            With objCmd
                .Transaction = sqlTrans
                .Connection = cconn
                .CommandType = CommandType.Text
                .CommandText = "Delete from PurchaseOrders WHERE Id = @Id"
                .Parameters.AddWithValue("@Id", sID)
                Try
                    .ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        sqlTrans.Rollback()
                    Catch exr As Exception
                        DatabaseLogging.LogEvent(exr.ToString.Substring(0, 250), "Error", "PO Delete RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If cconn.State = 1 Then cconn.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "PO Delete")
                    Exit Sub
                End Try
            End With
        End Using

        Using objCmd As SqlCeCommand = New SqlCeCommand
            With objCmd
                .Transaction = sqlTrans
                .Connection = cconn
                .CommandType = CommandType.Text
                .CommandText = "Delete from PurchaseOrderParticulars WHERE OrderTranId = @Id"
                .Parameters.AddWithValue("@Id", sID)
                Try
                    .ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        sqlTrans.Rollback()
                    Catch exr As Exception
                        DatabaseLogging.LogEvent(exr.ToString.Substring(0, 250), "Error", "PO Delete 2 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If cconn.State = 1 Then cconn.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "PO Delete 2")
                    Exit Sub
                End Try
            End With
        End Using

        Using objCmd As SqlCeCommand = New SqlCeCommand
            With objCmd
                .Transaction = sqlTrans
                .Connection = cconn
                .CommandType = CommandType.Text
                .CommandText = "Delete from PurchaseOrderSubTotals WHERE OrderTranId = @Id"
                .Parameters.AddWithValue("@Id", sID)
                Try
                    .ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        sqlTrans.Rollback()
                    Catch exr As Exception
                        DatabaseLogging.LogEvent(exr.ToString.Substring(0, 250), "Error", "PO Delete 3 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If cconn.State = 1 Then cconn.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "PO Delete 3")
                    Exit Sub
                End Try
            End With
        End Using

        'Delete all transaction
        Using objCmd As SqlCeCommand = New SqlCeCommand
            ' Removes ledger entries of type "PO Payment" that belong to the payment found above,
            ' before the payment rows themselves are removed.
            With objCmd
                .Transaction = sqlTrans
                .Connection = cconn
                .CommandType = CommandType.Text
                .CommandText = "Delete from AccountRegister WHERE TranType = @TranType and TranId = @TranId"
                With .Parameters
                    .AddWithValue("@TranType", "PO Payment")
                    .AddWithValue("@TranId", PaymentId)
                End With
                Try
                    .ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        sqlTrans.Rollback()
                    Catch exr As Exception
                        DatabaseLogging.LogEvent(exr.ToString.Substring(0, 250), "Error", "PO Delete 4 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If cconn.State = 1 Then cconn.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "PO Delete 4")
                    Exit Sub
                End Try
            End With
        End Using

        Using objCmd As SqlCeCommand = New SqlCeCommand
            With objCmd
                .Transaction = sqlTrans
                .Connection = cconn
                .CommandType = CommandType.Text
                .CommandText = "Delete from PaymentRegister WHERE POrderId = @TranId"
                With .Parameters
                    .AddWithValue("@TranId", sID)
                End With
                Try
                    .ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        sqlTrans.Rollback()
                    Catch exr As Exception
                        DatabaseLogging.LogEvent(exr.ToString.Substring(0, 250), "Error", "PO Delete 5 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If cconn.State = 1 Then cconn.Close()
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "PO Delete 5")
                    Exit Sub
                End Try
            End With
        End Using

        ' The flag is set only after the commit succeeds; the bulk delete relies on it.
        sqlTrans.Commit()
        lastDeleteDone = True
        If cconn.State = 1 Then cconn.Close()
        DatabaseLogging.LogEvent(String.Format("Purchase order issued to '{0}' deleted successfully", sToName), "User", "PO Delete")

        'UPDATE message
        If showMsg Then
            ' The single-row path confirms and reloads here; the bulk path reloads once after its
            ' loop.
            MessageBox.Show(String.Format("Purchase Order Issued To '{0}' Deleted Successfully!!", sToName), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            'Load information in window
            RefreshOrders()
        End If

    End Sub

    Private Sub OrdersGrid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles OrdersGrid.CellDoubleClick
        ' Double-clicks on the checkbox column are ignored so that toggling selection does not
        ' open the order.
        If Not e.ColumnIndex = 0 Then
            If OrdersGrid.CurrentCell.RowIndex >= 0 Then
                If PurchaseOrderForm.Visible = False Then
                    _selectedOrderId = OrdersGrid.Rows(OrdersGrid.CurrentCell.RowIndex).Cells(12).Value.ToString
                    DashboardForm.CallerForm = "Purchase Order Search"
                    DashboardForm.DocumentNumber = _selectedOrderId
                    PurchaseOrderForm.Show(Me)
                End If
            End If
        End If
    End Sub

    Private Sub PrintExportEmailMenuItem_Click(sender As Object, e As EventArgs) Handles PrintExportEmailMenuItem.Click
        ' The document type and Id are handed to the preview form through DashboardForm; the wait
        ' cursor covers the time it takes to show.
        DashboardForm.DocumentType = "PURCHASE ORDER"
        DashboardForm.DocumentNumber = _selectedOrderId
        Me.Cursor = Cursors.WaitCursor
        If PrintPreviewForm2.Visible = False Then
            PrintPreviewForm2.Show(Me)
        End If
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub ConvertToBillMenuItem_Click(sender As Object, e As EventArgs) Handles ConvertToBillMenuItem.Click
        ' The entry form is owned by DashboardForm rather than this form because this form closes
        ' right away. WinForms closes owned forms along with their owner.
        If Not PurchaseEntryForm.Visible Then
            DashboardForm.DocumentNumber = _selectedOrderId
            DashboardForm.CallerForm = "Convert Purchase Order"
            PurchaseEntryForm.Show(DashboardForm)
            Me.Close()
        End If
    End Sub

    Private Sub MarkClosedMenuItem_Click(sender As Object, e As EventArgs) Handles MarkClosedMenuItem.Click
        If OrdersGrid.CurrentCell.RowIndex >= 0 Then
            _selectedOrderId = OrdersGrid.Rows(OrdersGrid.CurrentCell.RowIndex).Cells(12).Value.ToString
            MarkAsCLOSED(_selectedOrderId, OrdersGrid.Rows(OrdersGrid.CurrentCell.RowIndex).Cells(5).Value.ToString, True)
        End If
    End Sub

    ''' <summary>
    ''' Sets isClosed on one order in its own transaction, stamping UpdatedBy and UpdatedOn. showMsg
    ''' False skips the prompt, the success message and the reload for the bulk caller. Unlike
    ''' DeleteSingleRow, it reports no success flag.
    ''' </summary>
    Private Sub MarkAsCLOSED(ByVal sID As String, ByVal sSupplier As String, showMsg As Boolean)
        'Mark the purchase order as closed

        Dim updateMark As Boolean = UserRights.IsAllowed("purchase_order", "Update")
        If updateMark = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        'Ask user confirmation
        If showMsg Then
            If MessageBox.Show(String.Format("Are you sure to mark selected purchase order created for '{0}' as 'CLOSED'?" & Environment.NewLine & Environment.NewLine & "Warning : You won't be able to undo this change.", sSupplier), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                Exit Sub
            End If
        End If

        'Execute code on user confirmation
        cconn.Open()

        ' The update runs on the shared cconn. A failure rolls back, closes it and logs, following
        ' the same pattern as the deletes.
        Dim sqlTrans As SqlCeTransaction
        sqlTrans = cconn.BeginTransaction()

        Dim sSQLCmd As String = String.Empty
        sSQLCmd = "UPDATE PurchaseOrders SET isClosed = @Status, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn WHERE Id = @Id"

        Using conn As New SqlCeConnection(sConnectionString)
            Using command As New SqlCeCommand()
                With command
                    .Transaction = sqlTrans
                    .Connection = cconn
                    .CommandType = CommandType.Text
                    .CommandText = sSQLCmd
                    With .Parameters
                        .AddWithValue("@Id", sID)
                        .AddWithValue("@Status", True)
                        .AddWithValue("@CreatedBy", Defaults.CompanyName)
                        .Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                    End With
                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            sqlTrans.Rollback()
                        Catch exr As Exception
                            DatabaseLogging.LogEvent(exr.ToString.Substring(0, 250), "Error", "Mark PO 1 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If cconn.State = 1 Then cconn.Close()
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Mark PO 1")
                        Exit Sub
                    End Try
                End With
            End Using
        End Using

        ' CommitMode.Immediate makes SQL Server Compact flush the change to the database file at
        ' commit.
        sqlTrans.Commit(CommitMode.Immediate)
        If cconn.State = 1 Then cconn.Close()
        DatabaseLogging.LogEvent(String.Format("Purchase order created for '{0}' marked closed successfully, ID : {1}", sSupplier, sID), "User", "Mark PO")

        'UPDATE message
        If showMsg Then
            MessageBox.Show(String.Format("Purchase Order Created For '{0}' Marked 'CLOSED' Successfully!!", sSupplier), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            'Load information in window
            RefreshOrders()
        End If

    End Sub

#End Region

#Region " Other event "

    ''' <summary>
    ''' Both date-picker handlers are detached while the dates are set. Otherwise each assignment
    ''' would switch the period to index 9 and start its own load. Instead, exactly one
    ''' RefreshOrders runs at the end.
    ''' </summary>
    Private Sub PeriodComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles PeriodComboBox.SelectedIndexChanged
        'Change the date range when the period selection changes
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
                ' DayOfWeek counts from Sunday as 0, so (day + 6) Mod 7 is the number of days
                ' since Monday. Wednesday (3) goes back 2 days, and Sunday (0) goes back 6, making
                ' Monday the first day of the week.
                FromDatePicker.Value = Now.AddDays(-((CInt(Date.Now.DayOfWeek) + 6) Mod 7))
                ToDatePicker.Value = Now
            Case "Last 7 days"
                FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -7)
                ToDatePicker.Value = Now
            Case "Last 14 days"
                FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -14)
                ToDatePicker.Value = Now
            Case "This month"
                If Now.Month < 10 Then
                    ' The month is zero-padded to fit the "MM" pattern. Month 3 gives the text
                    ' "03/01/" plus the year, which parses as the first of March.
                    FromDatePicker.Value = Date.ParseExact("0" & Now.Month & "/01/" & Now.Year, "MM/dd/yyyy", System.Globalization.CultureInfo.GetCultureInfo("en-US"))
                Else
                    FromDatePicker.Value = Date.ParseExact(Now.Month & "/01/" & Now.Year, "MM/dd/yyyy", System.Globalization.CultureInfo.GetCultureInfo("en-US"))
                End If
                ToDatePicker.Value = Now
            Case "Last 30 days"
                FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -30)
                ToDatePicker.Value = Now
            Case "Last month"
                ' In January the previous month is December of the previous year, so both the
                ' month and the year change.
                If (Now.Month - 1) = 0 Then
                    FromDatePicker.Value = Date.ParseExact("12/01/" & Now.Year - 1, "MM/dd/yyyy", System.Globalization.CultureInfo.GetCultureInfo("en-US"))
                Else
                    If Now.Month - 1 < 10 Then
                        FromDatePicker.Value = Date.ParseExact("0" & Now.Month - 1 & "/01/" & Now.Year, "MM/dd/yyyy", System.Globalization.CultureInfo.GetCultureInfo("en-US"))
                    Else
                        FromDatePicker.Value = Date.ParseExact(Now.Month - 1 & "/01/" & Now.Year, "MM/dd/yyyy", System.Globalization.CultureInfo.GetCultureInfo("en-US"))
                    End If
                End If
                ' Stepping back Day + 1 days always lands inside the previous month; on the 15th
                ' it goes back 16 days. That date is then passed to GetLastDayOfMonth.
                ToDatePicker.Value = AppUtilities.GetLastDayOfMonth(Now.AddDays(-(Now.Day + 1)))
            Case "This year"
                FromDatePicker.Value = Date.ParseExact("01/01/" & Now.Year, "MM/dd/yyyy", System.Globalization.CultureInfo.GetCultureInfo("en-US"))
                ToDatePicker.Value = Now
        End Select
        AddHandler ToDatePicker.ValueChanged, AddressOf ToDatePicker_ValueChanged
        AddHandler FromDatePicker.ValueChanged, AddressOf FromDatePicker_ValueChanged
        RefreshOrders()
    End Sub

    Private Sub KeywordTextBox_TextChanged(sender As Object, e As EventArgs) Handles KeywordTextBox.TextChanged
        ' The mask label is shown only while the box is empty.
        If KeywordTextBox.Text = "" Then
            KeywordMaskLabel.Visible = True
        Else
            KeywordMaskLabel.Visible = False
        End If
    End Sub

    Private Sub ToDatePicker_ValueChanged(sender As Object, e As EventArgs) Handles ToDatePicker.ValueChanged
        ' Any manual date change moves the period to index 9 with its handler detached, so the
        ' period code does not overwrite the picked dates. Then it reloads.
        RemoveHandler PeriodComboBox.SelectedIndexChanged, AddressOf PeriodComboBox_SelectedIndexChanged
        PeriodComboBox.SelectedIndex = 9
        AddHandler PeriodComboBox.SelectedIndexChanged, AddressOf PeriodComboBox_SelectedIndexChanged
        RefreshOrders()
    End Sub

    Private Sub FromDatePicker_ValueChanged(sender As Object, e As EventArgs) Handles FromDatePicker.ValueChanged
        RemoveHandler PeriodComboBox.SelectedIndexChanged, AddressOf PeriodComboBox_SelectedIndexChanged
        PeriodComboBox.SelectedIndex = 9
        AddHandler PeriodComboBox.SelectedIndexChanged, AddressOf PeriodComboBox_SelectedIndexChanged
        RefreshOrders()
    End Sub

    Private Sub KeywordMaskLabel_Click(sender As Object, e As EventArgs) Handles KeywordMaskLabel.Click
        KeywordTextBox.Focus()
    End Sub

    ''' <summary>
    ''' Each change of the status filter reloads and returns focus to the keyword box.
    ''' </summary>
    Private Sub StatusFilterComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles StatusFilterComboBox.SelectedIndexChanged
        RefreshOrders()
        KeywordTextBox.Focus()
    End Sub

    Private Sub DeleteLink_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles DeleteLink.LinkClicked

        ' The right, the confirmation and the passcode are handled once for the whole batch, and
        ' each row is then deleted with showMsg False.
        Dim bDelete As Boolean = UserRights.IsAllowed("purchase_order", "Delete")
        If bDelete = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        'Ask user confirmation before delete
        If MessageBox.Show(String.Format("Are you sure to delete selected purchase order(s)?" & Environment.NewLine & Environment.NewLine & "Warning : You won't be able to undo this change. It may also leads to data corruption if this data is in use.", String.Empty), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
            Exit Sub
        End If

        'Ask for the passcode when required
        If DashboardForm.ApprovalCode <> String.Empty Then
            If Not PurchaseOrderForm.Visible = True Then
                Dim frmnew As New PasscodeForm
                Dim dlgresult As DialogResult
                dlgresult = frmnew.ShowDialog()
                If dlgresult = DialogResult.OK Then
                    GoTo execute
                Else
                    Exit Sub
                End If
            End If
        End If

execute:
        'Selecting all rows and columns from selected cells
        OrdersGrid.CurrentCell = OrdersGrid.Rows(OrdersGrid.CurrentCell.RowIndex).Cells(1)
        ' Moving the current cell ends any pending edit, so a checkbox the user has just ticked is
        ' committed before column 0 is read.
        OrdersGrid.ClearSelection()

        Dim nCount As Int32 = 0
        Dim sID As String = String.Empty

        ' The grid is not reloaded until the loop ends, so the rows being walked stay in place
        ' while their records are deleted.
        For Each row As DataGridViewRow In OrdersGrid.Rows
            Dim isSelected As Boolean = Convert.ToBoolean(row.Cells(0).Value)
            If isSelected Then
                sID = row.Cells(12).Value.ToString
                DeleteSingleRow(sID, row.Cells(5).Value.ToString, False)
                ' Only the rows whose delete was committed are counted.
                If lastDeleteDone Then nCount = nCount + 1
            End If
        Next

        ' Finally, refresh data grid view
        If nCount > 0 Then
            ' nCount stays 0 both when nothing was ticked and when every delete failed; either way
            ' the select-records message is shown.
            MessageBox.Show(nCount & " purchase order(s) deleted successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            RefreshOrders()
        Else
            MessageBox.Show("Oops!! Please select records first before executing this command.", "Success", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

    End Sub

    Private Sub ClosedLink_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles ClosedLink.LinkClicked

        ' Same flow as the bulk delete, but no passcode is asked for.
        Dim bUpdate As Boolean = UserRights.IsAllowed("purchase_order", "Update")
        If bUpdate = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        'Ask user confirmation
        If MessageBox.Show(String.Format("Are you sure to mark selected purchase order(s) as 'CLOSED'?" & Environment.NewLine & Environment.NewLine & "Warning : You won't be able to undo this change.", String.Empty), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
            Exit Sub
        End If

        'Selecting all rows and columns from selected cells
        OrdersGrid.CurrentCell = OrdersGrid.Rows(OrdersGrid.CurrentCell.RowIndex).Cells(1)
        OrdersGrid.ClearSelection()

        Dim nCount As Int32 = 0
        Dim sID As String = String.Empty

        For Each row As DataGridViewRow In OrdersGrid.Rows
            Dim isSelected As Boolean = Convert.ToBoolean(row.Cells(0).Value)
            If isSelected Then
                sID = row.Cells(12).Value.ToString
                MarkAsCLOSED(sID, row.Cells(5).Value.ToString, False)
                ' Every ticked row passed to MarkAsCLOSED is counted, whether or not its update
                ' committed.
                nCount = nCount + 1
            End If
        Next

        ' Finally, refresh data grid view
        If nCount > 0 Then
            MessageBox.Show(nCount & " purchase order(s) mark 'CLOSED' successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            RefreshOrders()
        Else
            MessageBox.Show("Oops!! Please select records first before executing this command.", "Success", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

    End Sub

    ''' <summary>
    ''' The checkbox handler is detached because SelectGridCheckBox sets SelectAllCheckBox.Checked,
    ''' which would otherwise call it a second time and undo the toggle.
    ''' </summary>
    Private Sub SelectAllLink_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles SelectAllLink.LinkClicked
        OrdersGrid.CurrentCell = OrdersGrid.Rows(OrdersGrid.CurrentCell.RowIndex).Cells(1)
        OrdersGrid.ClearSelection()
        RemoveHandler SelectAllCheckBox.CheckedChanged, AddressOf SelectAllCheckBox_CheckedChanged
        SelectGridCheckBox()
        AddHandler SelectAllCheckBox.CheckedChanged, AddressOf SelectAllCheckBox_CheckedChanged
    End Sub

    ''' <summary>
    ''' Toggles on bFlag: when False it ticks every row and checks the box, and when True it clears
    ''' every row and unchecks it. Each branch leaves the flag and the box in agreement.
    ''' </summary>
    Private Sub SelectGridCheckBox()
        Dim i As Int32 = 0
        If Not bFlag Then
            While i < OrdersGrid.RowCount
                OrdersGrid.Rows(i).Cells("SelectAll").Value = True
                i = i + 1
            End While
            bFlag = True
            SelectAllCheckBox.Checked = True
            Exit Sub
        End If

        While i < OrdersGrid.RowCount
            OrdersGrid.Rows(i).Cells("SelectAll").Value = False
            i = i + 1
        End While
        SelectAllCheckBox.Checked = False
        bFlag = False
    End Sub

    ''' <summary>
    ''' Setting Checked to the value it already has raises no event, so the assignment inside
    ''' SelectGridCheckBox does not cause a second toggle here.
    ''' </summary>
    Private Sub SelectAllCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles SelectAllCheckBox.CheckedChanged
        OrdersGrid.CurrentCell = OrdersGrid.Rows(OrdersGrid.CurrentCell.RowIndex).Cells(1)
        OrdersGrid.ClearSelection()
        SelectGridCheckBox()
    End Sub

    Private Sub ExportButton_Click(sender As Object, e As EventArgs) Handles ExportButton.Click

        ' Export is blocked when Shown found the export role missing.
        If isEdition = True Then Exit Sub

        If MessageBox.Show("Are you sure to export data in excel format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
            Exit Sub
        End If

        'Add SNo. redifine datatable
        Dim dtcopy As New DataTable
        ' Copying DefaultView keeps the current sort. The internal columns are dropped so the
        ' sheet holds only the twelve columns styled below.
        dtcopy = ObjDatatable.DefaultView.ToTable
        dtcopy.Columns.Add("SNo", GetType(String)).SetOrdinal(0)
        dtcopy.Columns.Remove("Id")
        dtcopy.Columns.Remove("isClosed")
        dtcopy.Columns.Remove("ShowStatus")

        Dim i As Integer = 0
        ' counter is a String, so VB converts it to a number for the addition and back to text
        ' when storing it.
        Dim counter As String = 1
        For Each row As DataRow In dtcopy.Rows
            dtcopy.Rows(i)("SNo") = counter
            counter = counter + 1
            i = i + 1
        Next

        i = 0
        ' Columns are placed in a fixed order so that sheet columns A to L match the widths,
        ' formats and headings set below.
        dtcopy.Columns("Status").SetOrdinal(1)
        dtcopy.Columns("OrderType").SetOrdinal(2)
        dtcopy.Columns("OrderNo").SetOrdinal(3)
        dtcopy.Columns("TranDate").SetOrdinal(4)
        dtcopy.Columns("SupplierName").SetOrdinal(5)
        dtcopy.Columns("MobileNo").SetOrdinal(6)
        dtcopy.Columns("Address").SetOrdinal(7)
        dtcopy.Columns("GSTIN").SetOrdinal(8)
        dtcopy.Columns("State").SetOrdinal(9)
        dtcopy.Columns("TotalAmount").SetOrdinal(10)
        dtcopy.Columns("ValidTill").SetOrdinal(11)

        'Export to Excel
        Try
            Dim excelPkg As New ExcelPackage()
            Dim wsStoc As ExcelWorksheet = excelPkg.Workbook.Worksheets.Add("Purchase Orders")
            ' The table's column names are written to row 1 and overwritten further down with
            ' readable headings.
            wsStoc.Cells("A1").LoadFromDataTable(dtcopy, True)
            wsStoc.Cells.Style.Font.SetFromFont(New Font("Calibri", 11))

            'Format Columns
            wsStoc.Column(5).Style.Numberformat.Format = "dd-MMM-yy"
            ' Column 5 is TranDate, 12 is ValidTill and 11 is TotalAmount, following the order
            ' fixed above.
            wsStoc.Column(12).Style.Numberformat.Format = "dd-MMM-yy"
            wsStoc.Column(11).Style.Numberformat.Format = "0.00"

            'Set width of coloumns
            wsStoc.Column(1).Width = 15    'SNo.
            wsStoc.Column(2).Width = 15    'Status
            wsStoc.Column(3).Width = 15    'Type
            wsStoc.Column(4).Width = 15    'Order No.
            wsStoc.Column(5).Width = 15    'Date
            wsStoc.Column(5).Style.HorizontalAlignment = ExcelHorizontalAlignment.Left
            wsStoc.Column(6).Width = 40    'Supplier
            wsStoc.Column(7).Width = 15    'Contact No.
            wsStoc.Column(8).Width = 40    'Address
            wsStoc.Column(9).Width = 15    'GSTIN
            wsStoc.Column(10).Width = 25   'State
            wsStoc.Column(11).Width = 15   'Total Amount
            wsStoc.Column(12).Width = 15   'Valid Till

            'Heading
            wsStoc.Cells("A1").Value = "SNo."
            wsStoc.Cells("B1").Value = "Status"
            wsStoc.Cells("C1").Value = "Type"
            wsStoc.Cells("D1").Value = "Order No."
            wsStoc.Cells("E1").Value = "Date"
            wsStoc.Cells("F1").Value = "Supplier Name"
            wsStoc.Cells("G1").Value = "Contact No."
            wsStoc.Cells("H1").Value = "Address"
            wsStoc.Cells("I1").Value = "GSTIN"
            wsStoc.Cells("J1").Value = "State"
            wsStoc.Cells("K1").Value = "Total Amount"
            wsStoc.Cells("L1").Value = "Valid Till"

            'Style Heading Columns
            Dim headerRange As ExcelRange = wsStoc.Cells("A1:XFD1")
            ' The header style covers the whole first row, up to the sheet's last column, not just
            ' A to L.
            With headerRange
                .Style.Font.Bold = True
                .Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
                .Style.VerticalAlignment = ExcelVerticalAlignment.Center
                .Style.Fill.PatternType = ExcelFillStyle.Solid
                .Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.WhiteSmoke)
            End With

            Dim saveFileDialog1 As New SaveFileDialog()
            ' The file name uses the date range of the last load, not the current pickers, with
            ' dashes replaced so the pattern becomes dd_MM_yyyy.
            Dim sFromText As String = Format(sFrom, "dd-MM-yyyy").Replace("-", "_")
            Dim sToText As String = Format(sTo, "dd-MM-yyyy").Replace("-", "_")
            saveFileDialog1.FileName = "Purchase_Orders_" & sFromText & "_to_" & sToText
            saveFileDialog1.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
            saveFileDialog1.FilterIndex = 1
            If saveFileDialog1.ShowDialog() = DialogResult.OK Then
                Dim fs As System.IO.FileStream = System.IO.File.Create(saveFileDialog1.FileName)
                fs.Close()
                System.IO.File.WriteAllBytes(saveFileDialog1.FileName, excelPkg.GetAsByteArray())
                fs.Dispose()

                Me.Cursor = Cursors.Default
                ' Opens the saved workbook with the application associated with .xlsx.
                System.Diagnostics.Process.Start(saveFileDialog1.FileName)
            End If
            Me.Cursor = Cursors.Default

            headerRange.Dispose()
            wsStoc.Dispose()
            excelPkg.Dispose()
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show(InvoicePrinter2._genericErrorMessage, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Me.Cursor = Cursors.Default

    End Sub

    Private Sub PurchaseOrderSearchForm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        'Check edition rights
        If AccessControl.IsAdminMode Then
            ' Without the report.export role in admin mode, multi-row selection and clipboard copy
            ' are turned off and export is blocked.
            If Not AccessControl.IsRoleValid("report.export") Then
                OrdersGrid.SelectionMode = DataGridViewSelectionMode.CellSelect
                OrdersGrid.MultiSelect = False
                OrdersGrid.ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable
                isEdition = True
                ToolTipHelper.SetToolTip(ExportButton, "This feature is not available in the Lite Edition.")
            End If
        End If
        KeywordTextBox.Focus()
    End Sub

    Private Sub KeywordTextBox_KeyDown(sender As Object, e As KeyEventArgs) Handles KeywordTextBox.KeyDown
        ' Enter in the keyword box runs the same path as the Search button and is marked handled.
        If e.KeyCode = Keys.Enter Then
            SearchButton.PerformClick()
            e.Handled = True
        End If
    End Sub

    Private Sub PurchaseOrderSearchForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        'Cancel a running BackgroundWorker before the form closes
        If LoadGridWorker.IsBusy Or SearchWorker.IsBusy Then
            ' Closing is cancelled and the form disabled while a worker runs. CancelAsync only
            ' sets a request flag that DoWork never reads, so the load finishes normally and its
            ' completion handler closes the form.
            DoClose = True
            If LoadGridWorker.IsBusy Then
                LoadGridWorker.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            ElseIf SearchWorker.IsBusy Then
                SearchWorker.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            End If
        End If
    End Sub

#End Region

#Region " Timer "

    ''' <summary>
    ''' Public so other forms can post a short notice here; MessageTimer hides it again.
    ''' </summary>
    Public Sub ShowMessage(ByVal sMessage As String)

        MessagePanel.Visible = True
        MessagePanel.BackColor = Color.LightGreen
        MessageLabel.ForeColor = Color.Black
        MessageLabel.Text = sMessage
        MessageTimer.Enabled = True

    End Sub

    Private Sub MessageTimer_Tick(sender As Object, e As EventArgs) Handles MessageTimer.Tick
        ' The timer is stopped on its first tick, so each message is hidden once, after one
        ' interval.
        MessagePanel.Visible = False
        MessageTimer.Enabled = False
    End Sub
#End Region

End Class
