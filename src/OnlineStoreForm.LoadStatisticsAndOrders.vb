' Sets up the online store form and fills its statistics and order list. On load it returns early
' if UserRights.IsAllowed denies "View" on "online_store_order"; otherwise it fills the form, and
' the Shown event later starts syncing and loads categories. The vital-stats combo sets a date
' window in _fromDate, _toDate and _allTimeSelected, which LoadStatistics turns into eight scalar
' queries over the shared _connection and then writes to the summary labels. The order list is
' built on OnlineOrdersWorker: LoadOrdersInBackground fills _orderTable off the UI thread, and
' OnOrdersLoaded binds that table to OrdersGrid and computes totals once the worker finishes.
Imports System.ComponentModel
Imports System.Data.SqlServerCe
Imports System.Globalization

Partial Public Class OnlineStoreForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs once when the form loads. The rights check comes before any loading, so a user without
    ''' access gets only the message and the form closes without touching the store data.
    ''' </summary>
    Private Sub OnFormLoad(sender As Object, e As EventArgs) Handles MyBase.Load

        SuspendLayout()
        ' Gives the window the icon embedded in the running executable.
        Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        If UserRights.IsAllowed("online_store_order", "View") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' Close is followed by Exit Sub so none of the loading steps below run for a form that
            ' is closing.
            Close()
            Exit Sub
        End If

        LoadStateList()
        LoadStoreDetails()
        ShowOverviewPanel()

        ' The publish button starts disabled, showing the gray open-store image and its tooltip.
        RotateBannerAd()
        PublishButton.Image = ImageResources.IconStoreGrayOpen35
        HelpToolTip.SetToolTip(PublishButton, "Store accepting orders")
        PublishButton.Enabled = False
        ResumeLayout()

    End Sub

    ''' <summary>
    ''' Shown fires after Load, once the form is first displayed, so these calls run after the
    ''' rights check and the initial layout. InitializeCategoryColumns is called before
    ''' LoadCategories.
    ''' </summary>
    Private Sub OnlineStoreForm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        StartSync()
        InitializeCategoryColumns()
        LoadCategories()
    End Sub

#Region " Method : LoadStatistics "

    ''' <summary>
    ''' Each query returns one aggregate named Expr1, stored as a string in a field and later parsed
    ''' with Val. A missing row or a NULL aggregate becomes "0"; a SUM over no matching rows yields
    ''' NULL, so the DBNull checks below cover empty periods. The six order and visit queries honour
    ''' the date window unless _allTimeSelected is True; the two item counts always cover all items.
    ''' </summary>
    Private Sub LoadStatistics()

        ' _connection must already be assigned and closed here: it is opened once for all eight
        ' queries and closed after the last reader, or when a query fails.
        _connection.Open()
        Try

        Dim bcs As String
        ' The window is half-open: from _fromDate at midnight up to, but not including, midnight
        ' after _toDate. For example, with _toDate on the 5th at 15:30, the bound is the 6th at
        ' 00:00, so a visit at 23:59 on the 5th is still counted.
        If _allTimeSelected = True Then
            bcs = "Select Sum(Visits) as Expr1 from OnlineStoreVisits"
        Else
            bcs = "Select Sum(Visits) as Expr1 from OnlineStoreVisits where TranDate >= @fromDate and TranDate < @toDate"
        End If
        Dim concmd As New SqlCeCommand(bcs, _connection)
        concmd.Parameters.AddWithValue("fromDate", _fromDate.Date)
        concmd.Parameters.AddWithValue("toDate", _toDate.AddDays(1).Date)
        Dim objReader As SqlCeDataReader = concmd.ExecuteReader
        ' The total of store visits in the window ends up in _customerName.
        If objReader.Read Then
            If Not objReader("Expr1") Is DBNull.Value Then
                _customerName = objReader("Expr1").ToString
            Else
                _customerName = "0"
            End If
        Else
            _customerName = "0"
        End If
        objReader.Close()

        ' Counts orders not soft-deleted, and stores the count in _address.
        If _allTimeSelected = True Then
            bcs = "Select Count(Id) as Expr1 from OnlineOrders where Deleted = 0"
        Else
            bcs = "Select Count(Id) as Expr1 from OnlineOrders where Deleted = 0 and TranDate >= @fromDate and TranDate < @toDate"
        End If
        Dim concmd4 As New SqlCeCommand(bcs, _connection)
        concmd4.Parameters.AddWithValue("fromDate", _fromDate.Date)
        concmd4.Parameters.AddWithValue("toDate", _toDate.AddDays(1).Date)
        objReader = concmd4.ExecuteReader
        If objReader.Read Then
            If Not objReader("Expr1") Is DBNull.Value Then
                _address = objReader("Expr1").ToString
            Else
                _address = "0"
            End If
        Else
            _address = "0"
        End If
        objReader.Close()

        ' Total order value of non-deleted orders, stored in _orderAmountTotal.
        If _allTimeSelected = True Then
            bcs = "Select Sum(OrderAmount) as Expr1 from OnlineOrders where Deleted = 0"
        Else
            bcs = "Select Sum(OrderAmount) as Expr1 from OnlineOrders where Deleted = 0 and TranDate >= @fromDate and TranDate < @toDate"
        End If
        Dim concmd1 As New SqlCeCommand(bcs, _connection)
        concmd1.Parameters.AddWithValue("fromDate", _fromDate.Date)
        concmd1.Parameters.AddWithValue("toDate", _toDate.AddDays(1).Date)
        objReader = concmd1.ExecuteReader
        If objReader.Read Then
            If Not objReader("Expr1") Is DBNull.Value Then
                _orderAmountTotal = objReader("Expr1").ToString
            Else
                _orderAmountTotal = "0"
            End If
        Else
            _orderAmountTotal = "0"
        End If
        objReader.Close()

        ' Orders with no PaidAmount are summed into _email and shown on the COD amount label.
        ' Every row matches either this query or the next one, so for the same window the two sums
        ' add up to the total from the previous query.
        If _allTimeSelected = True Then
            bcs = "Select Sum(OrderAmount) as Expr1 from OnlineOrders where Deleted = 0 and PaidAmount IS NULL"
        Else
            bcs = "Select Sum(OrderAmount) as Expr1 from OnlineOrders where Deleted = 0 and TranDate >= @fromDate and TranDate < @toDate and PaidAmount IS NULL"
        End If
        Dim concmd5 As New SqlCeCommand(bcs, _connection)
        concmd5.Parameters.AddWithValue("fromDate", _fromDate.Date)
        concmd5.Parameters.AddWithValue("toDate", _toDate.AddDays(1).Date)
        objReader = concmd5.ExecuteReader
        If objReader.Read Then
            If Not objReader("Expr1") Is DBNull.Value Then
                _email = objReader("Expr1").ToString
            Else
                _email = "0"
            End If
        Else
            _email = "0"
        End If
        objReader.Close()


        ' Orders that have a PaidAmount are summed into _paidAmountTotal.
        If _allTimeSelected = True Then
            bcs = "Select Sum(OrderAmount) as Expr1 from OnlineOrders where Deleted = 0 and NOT PaidAmount IS NULL"
        Else
            bcs = "Select Sum(OrderAmount) as Expr1 from OnlineOrders where Deleted = 0 and TranDate >= @fromDate and TranDate < @toDate and NOT PaidAmount IS NULL"
        End If
        Dim concmd6 As New SqlCeCommand(bcs, _connection)
        concmd6.Parameters.AddWithValue("fromDate", _fromDate.Date)
        concmd6.Parameters.AddWithValue("toDate", _toDate.AddDays(1).Date)
        objReader = concmd6.ExecuteReader
        If objReader.Read Then
            If Not objReader("Expr1") Is DBNull.Value Then
                _paidAmountTotal = objReader("Expr1").ToString
            Else
                _paidAmountTotal = "0"
            End If
        Else
            _paidAmountTotal = "0"
        End If
        objReader.Close()

        ' Counts orders whose Status is "PENDING", passed as a parameter rather than written into
        ' the SQL text, and stores the count in _orderNumber.
        If _allTimeSelected = True Then
            bcs = "Select Count(Id) as Expr1 from OnlineOrders where Deleted = 0 and Status = @Status"
        Else
            bcs = "Select Count(Id) as Expr1 from OnlineOrders where Deleted = 0 and TranDate >= @fromDate and TranDate < @toDate and Status = @Status"
        End If
        Dim concmd7 As New SqlCeCommand(bcs, _connection)
        concmd7.Parameters.AddWithValue("fromDate", _fromDate.Date)
        concmd7.Parameters.AddWithValue("toDate", _toDate.AddDays(1).Date)
        concmd7.Parameters.AddWithValue("Status", "PENDING")
        objReader = concmd7.ExecuteReader
        If objReader.Read Then
            If Not objReader("Expr1") Is DBNull.Value Then
                _orderNumber = objReader("Expr1").ToString
            Else
                _orderNumber = "0"
            End If
        Else
            _orderNumber = "0"
        End If
        objReader.Close()


        ' Item counts take no date parameters: the first counts all non-deleted items, the next
        ' only those with Enabled = 1.
        bcs = "Select Count(Id) as Expr1 from OnlineStoreItems where Deleted = 0"
        Dim concmd8 As New SqlCeCommand(bcs, _connection)
        objReader = concmd8.ExecuteReader
        If objReader.Read Then
            If Not objReader("Expr1") Is DBNull.Value Then
                _itemCount2 = objReader("Expr1").ToString
            Else
                _itemCount2 = "0"
            End If
        Else
            _itemCount2 = "0"
        End If
        objReader.Close()


        bcs = "Select Count(Id) as Expr1 from OnlineStoreItems where Deleted = 0 and Enabled = 1"
        Dim concmd9 As New SqlCeCommand(bcs, _connection)
        objReader = concmd9.ExecuteReader
        If objReader.Read Then
            If Not objReader("Expr1") Is DBNull.Value Then
                _enabledItemCount = objReader("Expr1").ToString
            Else
                _enabledItemCount = "0"
            End If
        Else
            _enabledItemCount = "0"
        End If
        objReader.Close()

        Finally
            ' Runs even if a query throws, so _connection is back in the closed state the next
            ' call to Open expects.
            _connection.Close()
        End Try

        ' Val reads the stored strings back as numbers. N0 under en-IN rounds to whole units and
        ' uses Indian grouping, so "1234567" shows as "12,34,567" and "1234.56" shows as "1,235".
        ' The amount labels put the _apiUrl text and a space in front of the number.
        StoreVisitsLabel.Text = Val(_customerName).ToString("N0", CultureInfo.GetCultureInfo("en-IN"))
        StoreOrdersReceivedLabel.Text = Val(_address).ToString("N0", CultureInfo.GetCultureInfo("en-IN"))
        StoreOrderAmountLabel.Text = _apiUrl & " " & Val(_orderAmountTotal).ToString("N0", CultureInfo.GetCultureInfo("en-IN"))
        StorePendingOrdersLabel.Text = Val(_orderNumber).ToString("N0", CultureInfo.GetCultureInfo("en-IN"))
        StoreActiveItemsLabel.Text = Val(_enabledItemCount).ToString("N0", CultureInfo.GetCultureInfo("en-IN"))
        StoreTotalItemsLabel.Text = Val(_itemCount2).ToString("N0", CultureInfo.GetCultureInfo("en-IN"))
        StoreCodAmountLabel.Text = _apiUrl & " " & Val(_email).ToString("N0", CultureInfo.GetCultureInfo("en-IN"))
        StorePaidAmountLabel.Text = _apiUrl & " " & Val(_paidAmountTotal).ToString("N0", CultureInfo.GetCultureInfo("en-IN"))


    End Sub

#End Region

#Region " Event : ApplyDateRange "

    ''' <summary>
    ''' Maps the chosen period to _fromDate and _toDate, then refreshes the statistics. Only the
    ''' date parts matter, because LoadStatistics truncates both bounds with .Date.
    ''' </summary>
    Private Sub ApplyDateRange(sender As Object, e As EventArgs) Handles VitalStatsComboBox.SelectedIndexChanged

        ' Cleared first so that only the "All time" case leaves the flag set. An item matching no
        ' case keeps the previous dates.
        _allTimeSelected = False

        Select Case VitalStatsComboBox.SelectedItem
            Case "Today"
                _fromDate = Now
                _toDate = Now
            Case "Yesterday"
                _fromDate = AppUtilities.AddDaysTo(Now, -1)
                _toDate = AppUtilities.AddDaysTo(Now, -1)
            Case "This week"
                ' (DayOfWeek + 6) Mod 7 counts days back to Monday. For Wednesday (3) that is 9
                ' Mod 7 = 2 days; for Sunday (0) it is 6, giving the Monday before.
                _fromDate = Now.AddDays(-((DateTime.Now.DayOfWeek + 6) Mod 7))
                _toDate = Now
            Case "Last 7 days"
                _fromDate = AppUtilities.AddDaysTo(Now, -7)
                _toDate = Now
            Case "Last 14 days"
                _fromDate = AppUtilities.AddDaysTo(Now, -14)
                _toDate = Now
            Case "This month"
                ' ParseExact with "MM" requires two digits, so a "0" is added for months 1 to 9.
                ' For example, month 3 becomes "03/01/" followed by the year.
                If Now.Month < 10 Then
                    _fromDate = DateTime.ParseExact("0" & Now.Month & "/01/" & Now.Year, "MM/dd/yyyy", CultureInfo.GetCultureInfo("en-US"))
                Else
                    _fromDate = DateTime.ParseExact(Now.Month & "/01/" & Now.Year, "MM/dd/yyyy", CultureInfo.GetCultureInfo("en-US"))
                End If
                _toDate = Now
            Case "Last 30 days"
                _fromDate = AppUtilities.AddDaysTo(Now, -30)
                _toDate = Now
            Case "Last month"
                ' In January the previous month is December of the year before. VB evaluates
                ' Now.Year - 1 before the & concatenation.
                If Now.Month - 1 = 0 Then
                    _fromDate = DateTime.ParseExact("12" & "/01/" & Now.Year - 1, "MM/dd/yyyy", CultureInfo.GetCultureInfo("en-US"))
                Else
                    If Now.Month - 1 < 10 Then
                        ' Subtraction binds tighter than &, so in month 5 this builds "0" & 4,
                        ' giving "04".
                        _fromDate = DateTime.ParseExact("0" & Now.Month - 1 & "/01/" & Now.Year, "MM/dd/yyyy", CultureInfo.GetCultureInfo("en-US"))
                    Else
                        _fromDate = DateTime.ParseExact(Now.Month - 1 & "/01/" & Now.Year, "MM/dd/yyyy", CultureInfo.GetCultureInfo("en-US"))
                    End If
                End If
                ' Going back Day + 1 days from today always lands in the previous month, one day
                ' before its last day, and that date is what GetLastDayOfMonth receives.
                _toDate = AppUtilities.GetLastDayOfMonth(Now.AddDays(0 - (Now.Day + 1)))
            Case "This year"
                ' Parse uses the current culture, but "01/01/" reads the same whether the culture
                ' puts day or month first.
                _fromDate = DateTime.Parse("01/01/" & Now.Year)
                _toDate = Now
            Case "All time"
                _allTimeSelected = True
                ' With the flag set, LoadStatistics picks the queries without date filters, so
                ' these dates are not used by them.
                _fromDate = Now
                _toDate = Now
        End Select

        LoadStatistics()

    End Sub

#End Region

#Region " Method : LoadOrdersInBackground "

    ''' <summary>
    ''' DoWork handler, so it runs on a worker thread and must not touch controls. StatusFilter
    ''' "OPEN" selects orders with Status 'PENDING', and any other unlisted value lists every
    ''' status. Both branches sort newest first, with Id as the tie-breaker.
    ''' </summary>
    Private Sub LoadOrdersInBackground(sender As Object, e As DoWorkEventArgs) Handles OnlineOrdersWorker.DoWork

        Dim text As String = String.Empty
        If SearchText = String.Empty Then
            Select Case StatusFilter
                Case "OPEN"
                    text = "SELECT Status, OrderId, TranDate, ClientName, ContactNo, OrderAmount, Id, PaymentGateway from OnlineOrders where Deleted = 0 and TranDate >= @FromDate and TranDate < @ToDate and Status = 'PENDING' Order By TranDate Desc, Id Desc"
                Case "ACCEPTED"
                    text = "SELECT Status, OrderId, TranDate, ClientName, ContactNo, OrderAmount, Id, PaymentGateway from OnlineOrders where Deleted = 0 and TranDate >= @FromDate and TranDate < @ToDate and Status = 'ACCEPTED' Order By TranDate Desc, Id Desc"
                Case "SHIPPED"
                    text = "SELECT Status, OrderId, TranDate, ClientName, ContactNo, OrderAmount, Id, PaymentGateway from OnlineOrders where Deleted = 0 and TranDate >= @FromDate and TranDate < @ToDate and Status = 'SHIPPED' Order By TranDate Desc, Id Desc"
                Case "DELIVERED"
                    text = "SELECT Status, OrderId, TranDate, ClientName, ContactNo, OrderAmount, Id, PaymentGateway from OnlineOrders where Deleted = 0 and TranDate >= @FromDate and TranDate < @ToDate and Status = 'DELIVERED' Order By TranDate Desc, Id Desc"
                Case "CANCELLED"
                    text = "SELECT Status, OrderId, TranDate, ClientName, ContactNo, OrderAmount, Id, PaymentGateway from OnlineOrders where Deleted = 0 and TranDate >= @FromDate and TranDate < @ToDate and Status = 'CANCELLED' Order By TranDate Desc, Id Desc"
                Case "CLOSED"
                    text = "SELECT Status, OrderId, TranDate, ClientName, ContactNo, OrderAmount, Id, PaymentGateway from OnlineOrders where Deleted = 0 and TranDate >= @FromDate and TranDate < @ToDate and Status = 'CLOSED' Order By TranDate Desc, Id Desc"
                Case "REJECTED"
                    text = "SELECT Status, OrderId, TranDate, ClientName, ContactNo, OrderAmount, Id, PaymentGateway from OnlineOrders where Deleted = 0 and TranDate >= @FromDate and TranDate < @ToDate and Status = 'REJECTED' Order By TranDate Desc, Id Desc"
                Case Else
                    text = "SELECT Status, OrderId, TranDate, ClientName, ContactNo, OrderAmount, Id, PaymentGateway from OnlineOrders where Deleted = 0 and TranDate >= @FromDate and TranDate < @ToDate Order By TranDate Desc, Id Desc"
            End Select
        Else
            ' With search text, orders are joined to OnlineOrderParticulars and DISTINCT collapses
            ' the repeated rows of multi-line orders. Because it is an inner join, an order with
            ' no particulars rows never appears in search results.
            Select Case StatusFilter
                Case "OPEN"
                    text = "SELECT DISTINCT O.Status, O.OrderId, O.TranDate, O.ClientName, O.ContactNo, O.OrderAmount, O.Id, O.PaymentGateway from OnlineOrders AS O, OnlineOrderParticulars AS P where O.OrderId = P.OrderId and O.Deleted = 0 and O.TranDate >= @FromDate and O.TranDate < @ToDate and O.Status = 'PENDING' and ("
                Case "ACCEPTED"
                    text = "SELECT DISTINCT O.Status, O.OrderId, O.TranDate, O.ClientName, O.ContactNo, O.OrderAmount, O.Id, O.PaymentGateway from OnlineOrders AS O, OnlineOrderParticulars AS P where O.OrderId = P.OrderId and O.OrderId = P.OrderId and O.Deleted = 0 and O.TranDate >= @FromDate and O.TranDate < @ToDate and O.Status = 'ACCEPTED' and ("
                Case "SHIPPED"
                    text = "SELECT DISTINCT O.Status, O.OrderId, O.TranDate, O.ClientName, O.ContactNo, O.OrderAmount, O.Id, O.PaymentGateway from OnlineOrders AS O, OnlineOrderParticulars AS P where O.OrderId = P.OrderId and O.Deleted = 0 and O.TranDate >= @FromDate and O.TranDate < @ToDate and O.Status = 'SHIPPED' and ("
                Case "DELIVERED"
                    text = "SELECT DISTINCT O.Status, O.OrderId, O.TranDate, O.ClientName, O.ContactNo, O.OrderAmount, O.Id, O.PaymentGateway from OnlineOrders AS O, OnlineOrderParticulars AS P where O.OrderId = P.OrderId and O.Deleted = 0 and O.TranDate >= @FromDate and O.TranDate < @ToDate and O.Status = 'DELIVERED' and ("
                Case "CANCELLED"
                    text = "SELECT DISTINCT O.Status, O.OrderId, O.TranDate, O.ClientName, O.ContactNo, O.OrderAmount, O.Id, O.PaymentGateway from OnlineOrders AS O, OnlineOrderParticulars AS P where O.OrderId = P.OrderId and O.Deleted = 0 and O.TranDate >= @FromDate and O.TranDate < @ToDate and O.Status = 'CANCELLED' and ("
                Case "CLOSED"
                    text = "SELECT DISTINCT O.Status, O.OrderId, O.TranDate, O.ClientName, O.ContactNo, O.OrderAmount, O.Id, O.PaymentGateway from OnlineOrders AS O, OnlineOrderParticulars AS P where O.OrderId = P.OrderId and O.Deleted = 0 and O.TranDate >= @FromDate and O.TranDate < @ToDate and O.Status = 'CLOSED' and ("
                Case "REJECTED"
                    text = "SELECT DISTINCT O.Status, O.OrderId, O.TranDate, O.ClientName, O.ContactNo, O.OrderAmount, O.Id, O.PaymentGateway from OnlineOrders AS O, OnlineOrderParticulars AS P where O.OrderId = P.OrderId and O.Deleted = 0 and O.TranDate >= @FromDate and O.TranDate < @ToDate and O.Status = 'REJECTED' and ("
                Case Else
                    text = "SELECT DISTINCT O.Status, O.OrderId, O.TranDate, O.ClientName, O.ContactNo, O.OrderAmount, O.Id, O.PaymentGateway from OnlineOrders AS O, OnlineOrderParticulars AS P where O.OrderId = P.OrderId and O.Deleted = 0 and O.TranDate >= @FromDate and O.TranDate < @ToDate and ("
            End Select
            ' Completes every search query: the closing parenthesis matches the "(" at the end of
            ' each case, and the OR-ed LIKE tests match the order id, client name, contact number
            ' or address.
            text &= "O.OrderId like @SearchWord or O.ClientName like @SearchWord or O.ContactNo like @SearchWord or O.Address like @SearchWord) Order By O.TranDate Desc, O.Id Desc"
        End If
        ' The worker opens its own connection from _connectionString rather than using
        ' _connection, which LoadStatistics opens and closes on the UI thread.
        Using connection As SqlCeConnection = New SqlCeConnection(_connectionString)
            Using selectCommand As SqlCeCommand = New SqlCeCommand(text, connection)
                With selectCommand
                    .Parameters.AddWithValue("FromDate", FromDate)
                    ' Unlike LoadStatistics, the bounds are not truncated with .Date, so FromDate
                    ' and ToDate plus one day keep their time of day.
                    .Parameters.AddWithValue("ToDate", ToDate.AddDays(1))
                    ' The search text is wrapped in % so LIKE matches it anywhere in the field; an
                    ' empty search becomes "%%".
                    .Parameters.AddWithValue("@SearchWord", "%" & SearchText & "%")
                End With
                Using selectCommandAdapter As SqlCeDataAdapter = New SqlCeDataAdapter(selectCommand)
                    ' A new table is assigned on every run, and OnOrdersLoaded reads this field
                    ' after the worker completes.
                    _orderTable = New DataTable()
                    selectCommandAdapter.Fill(_orderTable)
                End Using
            End Using
        End Using

        ' l tracks the index of the current row, so each write goes back to the row being read.
        ' Four specific gateway names become "PAID", and any other value or a NULL becomes "COD".
        Dim l As Integer = 0
        For Each row As DataRow In _orderTable.Rows
            If Not row("PaymentGateway") Is DBNull.Value Then
                If row("PaymentGateway").ToString = "RazorPay" OrElse row("PaymentGateway").ToString = "UPI" OrElse row("PaymentGateway").ToString = "Paytm" OrElse row("PaymentGateway").ToString = "Phonepe" Then
                    _orderTable.Rows(l)("PaymentGateway") = "PAID"
                Else
                    _orderTable.Rows(l)("PaymentGateway") = "COD"
                End If
            Else
                _orderTable.Rows(l)("PaymentGateway") = "COD"
            End If
            l += 1
        Next

    End Sub

#End Region

#Region " Event : OnOrdersLoaded "

    ''' <summary>
    ''' RunWorkerCompleted handler, which raises on the thread that started the worker. A close
    ''' requested while the worker was running is carried out here, and the flag is reset.
    ''' </summary>
    Private Sub OnOrdersLoaded(sender As Object, e As RunWorkerCompletedEventArgs) Handles OnlineOrdersWorker.RunWorkerCompleted

        If _closeWhenDone = True Then
            Close()
            _closeWhenDone = False
            Exit Sub
        End If

        ' On failure the grid keeps its previous contents; only the loading image is hidden, the
        ' select-all handler is attached, and the error message is shown.
        If e.Error IsNot Nothing Then
            OrderLoadingImage.Visible = False
            AddHandler SelectCheckBox.CheckedChanged, AddressOf OnSelectAllToggled
            MessageBox.Show(e.Error.Message, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        OrderLoadingImage.Visible = False
        ' Set before the DataSource so the rows created by binding get the 35-pixel height.
        OrdersGrid.RowTemplate.Height = 35

        ' Columns 7 and 8 are positions in the grid's column list, so these indexes must change if
        ' the grid's columns are reordered.
        OrdersGrid.Columns(7).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        OrdersGrid.DataSource = _orderTable
        OrdersGrid.ClearSelection()
        OrdersGrid.Columns(8).Visible = False
        ' An empty result hides the grid and the select, delete and reject links, and shows the
        ' no-records image.
        If _orderTable.Rows.Count > 0 Then
            NoOrderRecordsImage.Visible = False
            OrdersGrid.Visible = True

            SelectCheckBox.Visible = True
            SelectLink.Visible = True
            DeleteLink.Visible = True
            RejectLink.Visible = True

        Else
            NoOrderRecordsImage.Visible = True
            OrdersGrid.Visible = False
            SelectCheckBox.Visible = False
            SelectLink.Visible = False
            DeleteLink.Visible = False
            RejectLink.Visible = False
        End If

        ' Attached on the success path as well, at the same point in the flow as on the error
        ' path.
        AddHandler SelectCheckBox.CheckedChanged, AddressOf OnSelectAllToggled


        ' Compute returns DBNull for SUM over no rows, which is replaced by "0". IIf evaluates
        ' both arguments, so Compute runs twice. For example, amounts 1500 and 250000.5 show as
        ' "2,51,500.50".
        Dim total_amount As Decimal = CDec(IIf(IsDBNull(_orderTable.Compute("SUM(OrderAmount)", "")), "0", _orderTable.Compute("SUM(OrderAmount)", "")))
        OrderAmountLabel.Text = "Amount : " & _apiUrl & " " & total_amount.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))

        ' These counts cover only the loaded rows, so they follow the status filter and search;
        ' with the "ACCEPTED" filter, for instance, Pending is always 0.
        Dim total_invoices As Integer = CInt(IIf(IsDBNull(_orderTable.Compute("Count(Id)", "Status = 'PENDING'")), "0", _orderTable.Compute("Count(Id)", "Status = 'PENDING'")))
        OrderPendingLabel.Text = "Pending : " & total_invoices
        total_invoices = CInt(IIf(IsDBNull(_orderTable.Compute("Count(Id)", "Status = 'REJECTED'")), "0", _orderTable.Compute("Count(Id)", "Status = 'REJECTED'")))
        OrderRejectedLabel.Text = "Rejected : " & total_invoices

    End Sub

#End Region

End Class
