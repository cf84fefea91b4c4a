' Builds and refreshes the dashboard's activity line chart and its summary labels, and holds the
' single-value database lookups that feed report text. Each refresh follows the same three steps:
' a Refresh method copies the combo box selections into fields on the UI thread and starts a
' BackgroundWorker. The DoWork handler fills shared fields (point collections, label dictionaries,
' count strings) from queries. The RunWorkerCompleted handler copies those fields into series or
' labels and swaps the button image back. ConfigureChart must run before any chart refresh,
' because the bind step only fills series it has already set up.
Imports DevExpress.XtraCharts
Imports System.Data.SqlServerCe

Partial Public Class DashboardForm
    Inherits Form

    ''' <summary>
    ''' Adds the four series to the chart in a fixed order and styles them. It expects every series
    ''' view to be a LineSeriesView, because each CType below throws an InvalidCastException on any
    ''' other view type.
    ''' </summary>
    Private Sub ConfigureChart()
        _chartControl2.BackColor = Color.FromArgb(240, 243, 244)
        _chartControl2.BorderOptions.Visibility = DevExpress.Utils.DefaultBoolean.False
        _chartControl2.Series.Add(_saleSeries)
        _chartControl2.Series.Add(_purchaseSeries)
        _chartControl2.Series.Add(_expenseSeries)
        _chartControl2.Series.Add(_receivedSeries)

        ' The X axis measures by day but draws its grid lines by week, so a 90-day span shows
        ' about 13 grid steps instead of 90.
        With CType(_chartControl2.Diagram, XYDiagram).AxisX

            .DateTimeScaleOptions.MeasureUnit = DateTimeMeasureUnit.Day
            .DateTimeScaleOptions.GridAlignment = DateTimeGridAlignment.Week

            .Label.TextPattern = "{A:dd MMM yy}"
        End With
        ' Y axis labels use n0, so they show whole numbers with group separators. Point labels and
        ' crosshair labels elsewhere use n2.
        With CType(_chartControl2.Diagram, XYDiagram).AxisY
            .Title.Text = "Amount"
            .Label.TextPattern = "{V:n0}"
            .Title.Visibility = DevExpress.Utils.DefaultBoolean.False
        End With

        Dim saleView As LineSeriesView = CType(_saleSeries.View, LineSeriesView)
        Dim purchaseView As LineSeriesView = CType(_purchaseSeries.View, LineSeriesView)
        Dim expenseView As LineSeriesView = CType(_expenseSeries.View, LineSeriesView)
        Dim receivedView As LineSeriesView = CType(_receivedSeries.View, LineSeriesView)

        _chartControl2.AnimationStartMode = ChartAnimationMode.OnDataChanged
        If _chartControl2 IsNot Nothing Then
            ' One animation instance is shared by all four views. Since AnimationStartMode is
            ' OnDataChanged, the points slide in again whenever the bound data changes.
            Dim slideAnimation As New XYMarkerSlideAnimation With {.PointOrder = PointAnimationOrder.Straight, .Enabled = True}
            saleView.SeriesPointAnimation = slideAnimation
            purchaseView.SeriesPointAnimation = slideAnimation
            expenseView.SeriesPointAnimation = slideAnimation
            receivedView.SeriesPointAnimation = slideAnimation
        End If

        ' The legend is hidden below, so each series is told apart only by its marker shape and
        ' dash pattern: triangle/dash for sales, diamond/solid for purchases, pentagon/dash-dot
        ' for expenses, plus/dot for received.
        CType(_saleSeries.View, LineSeriesView).MarkerVisibility = DevExpress.Utils.DefaultBoolean.True
        CType(_saleSeries.View, LineSeriesView).LineMarkerOptions.Kind = MarkerKind.Triangle
        CType(_saleSeries.View, LineSeriesView).LineMarkerOptions.Size = 8
        CType(_saleSeries.View, LineSeriesView).LineStyle.DashStyle = DevExpress.XtraCharts.DashStyle.Dash

        CType(_purchaseSeries.View, LineSeriesView).MarkerVisibility = DevExpress.Utils.DefaultBoolean.True
        CType(_purchaseSeries.View, LineSeriesView).LineMarkerOptions.Kind = MarkerKind.Diamond
        CType(_purchaseSeries.View, LineSeriesView).LineMarkerOptions.Size = 8
        CType(_purchaseSeries.View, LineSeriesView).LineStyle.DashStyle = DevExpress.XtraCharts.DashStyle.Solid

        CType(_expenseSeries.View, LineSeriesView).MarkerVisibility = DevExpress.Utils.DefaultBoolean.True
        CType(_expenseSeries.View, LineSeriesView).LineMarkerOptions.Kind = MarkerKind.Pentagon
        CType(_expenseSeries.View, LineSeriesView).LineMarkerOptions.Size = 8
        CType(_expenseSeries.View, LineSeriesView).LineStyle.DashStyle = DevExpress.XtraCharts.DashStyle.DashDot

        CType(_receivedSeries.View, LineSeriesView).MarkerVisibility = DevExpress.Utils.DefaultBoolean.True
        CType(_receivedSeries.View, LineSeriesView).LineMarkerOptions.Size = 8
        CType(_receivedSeries.View, LineSeriesView).LineMarkerOptions.Kind = MarkerKind.Plus
        CType(_receivedSeries.View, LineSeriesView).LineStyle.DashStyle = DevExpress.XtraCharts.DashStyle.Dot

        ' Lets the user zoom along the date axis. The Y axis is left unzoomable.
        CType(_chartControl2.Diagram, XYDiagram2D).EnableAxisXZooming = True

        _chartControl2.Legend.Visibility = DevExpress.Utils.DefaultBoolean.False

        ' The title is created so Titles(0) exists, then its text is set and it is hidden.
        _chartControl2.Titles.Add(New ChartTitle)

        _chartControl2.Titles(0).Text = "Activity Chart"
        _chartControl2.Titles(0).Visibility = DevExpress.Utils.DefaultBoolean.False

        ' The chart fills RecentActivityPanel, which becomes its parent, so it resizes with the
        ' panel.
        _chartControl2.Dock = DockStyle.Fill
        RecentActivityPanel.Controls.Add(_chartControl2)
    End Sub

    Private Sub RefreshRecentActivityButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RefreshRecentActivityButton.Click
        RefreshChart2()
    End Sub

    Private Sub OnFilterChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RecentActivityTypeComboBox.SelectedIndexChanged
        RefreshChart2()
    End Sub

    ''' <summary>
    ''' A date-range change does not reload the chart. Focus only moves to the refresh button, so
    ''' the new range applies on the next click. A type change (OnFilterChanged) reloads at once.
    ''' </summary>
    Private Sub FocusRefreshRecentActivityButton(ByVal sender As Object, ByVal e As EventArgs) Handles RecentActivityDateFilterComboBox.SelectedIndexChanged
        RefreshRecentActivityButton.Focus()
    End Sub

    ''' <summary>
    ''' Does nothing while the worker is running, so clicks that overlap a load are dropped quietly.
    ''' The selections are copied into fields here because DoWork runs off the UI thread and reads
    ''' only those fields.
    ''' </summary>
    Friend Sub RefreshChart2()
        If Not _activityChartWorker.IsBusy Then
            Try
                ' Any text other than the two known ranges falls back to 30. If the combo box has
                ' no selection, ToString on Nothing throws and the Catch below shows the warning.
                Select Case RecentActivityDateFilterComboBox.SelectedItem.ToString()
                    Case "Last 30 days"
                        _activityPeriodDays = "30"
                    Case "Last 90 days"
                        _activityPeriodDays = "90"
                    Case Else
                        _activityPeriodDays = "30"
                End Select
                ' The type text must match one of the Case labels in LoadChartData2 and
                ' BindChartSeries exactly ("All", "Sale", "Purchase", "Expense", "Amount
                ' Received"). Any other value loads and binds nothing.
                _activityType = RecentActivityTypeComboBox.SelectedItem.ToString()
                RefreshRecentActivityButton.Image = ImageResources.IconLoadingBlue20
                _activityChartWorker.RunWorkerAsync()
            Catch ex As Exception
                MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Reads only _activityPeriodDays and _activityType, which RefreshChart2 copied from the combo
    ''' boxes before starting the worker. No control is touched here.
    ''' </summary>
    Private Sub LoadChartData2(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles _activityChartWorker.DoWork

        ' Maps the period string to a negative day count. For example, "90" gives DayOffset = -90.
        ' DayOffset is set before any Get call below, so every query in this run uses the same
        ' window.
        Select Case _activityPeriodDays
            Case "30"
                ActivityChart.DayOffset = -30
            Case "90"
                ActivityChart.DayOffset = -90
            Case Else
                ActivityChart.DayOffset = -30
        End Select

        ' Only the collections for the selected type are reloaded, and the others keep their
        ' earlier contents. This is harmless because the bind step only reads the collection that
        ' matches the same type. Note that _expensePoints holds received amounts and
        ' _expensePoints2 holds expense totals.
        Select Case _activityType

            Case "All"
                _salesPoints = ActivityChart.GetSalesSummaries()
                _purchasePoints = ActivityChart.GetPurchaseSummaries()
                _expensePoints = ActivityChart.GetReceivedAmounts()
                _expensePoints2 = ActivityChart.GetTotalExpenses()
            Case "Sale"
                _salesPoints = ActivityChart.GetSalesSummaries()
            Case "Purchase"
                _purchasePoints = ActivityChart.GetPurchaseSummaries()
            Case "Expense"
                _expensePoints2 = ActivityChart.GetTotalExpenses()
            Case "Amount Received"
                _expensePoints = ActivityChart.GetReceivedAmounts()
        End Select
    End Sub

    ''' <summary>
    ''' Runs on the UI thread after DoWork, so it may touch the chart. All four series are emptied
    ''' first, so switching from "All" to "Sale" leaves only the sales line visible.
    ''' </summary>
    Private Sub BindChartSeries(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles _activityChartWorker.RunWorkerCompleted

        Try
            _saleSeries.Points.Clear()
            _purchaseSeries.Points.Clear()
            _expenseSeries.Points.Clear()
            _receivedSeries.Points.Clear()
            _chartControl2.RefreshData()

            ' Each branch adds one SeriesPoint per key/value pair: the key is the argument (date)
            ' and the value is the amount. A Nothing or empty collection leaves that series with
            ' no points.
            Select Case _activityType
                Case "All"
                    If _salesPoints IsNot Nothing AndAlso _salesPoints.Any Then
                        For Each kvp In _salesPoints
                            _saleSeries.Points.Add(New DevExpress.XtraCharts.SeriesPoint(kvp.Key, kvp.Value))
                        Next
                    End If
                    _saleSeries.Label.TextPattern = "{V:n2}"
                    ' In "All" mode the crosshair shows the series name ({S}) beside the value,
                    ' which tells the overlapping lines apart. The single-type branches show the
                    ' point's date instead.
                    _saleSeries.CrosshairLabelPattern = "{S} : {V:n2}"

                    If _purchasePoints IsNot Nothing AndAlso _purchasePoints.Any Then
                        For Each kvp In _purchasePoints
                            _purchaseSeries.Points.Add(New DevExpress.XtraCharts.SeriesPoint(kvp.Key, kvp.Value))
                        Next
                    End If
                    _purchaseSeries.Label.TextPattern = "{V:n2}"
                    _purchaseSeries.CrosshairLabelPattern = "{S} : {V:n2}"

                    If _expensePoints2 IsNot Nothing AndAlso _expensePoints2.Any Then
                        For Each kvp In _expensePoints2
                            _expenseSeries.Points.Add(New DevExpress.XtraCharts.SeriesPoint(kvp.Key, kvp.Value))
                        Next
                    End If
                    _expenseSeries.Label.TextPattern = "{V:n2}"
                    _expenseSeries.CrosshairLabelPattern = "{S} : {V:n2}"

                    If _expensePoints IsNot Nothing AndAlso _expensePoints.Any Then
                        For Each kvp In _expensePoints
                            _receivedSeries.Points.Add(New DevExpress.XtraCharts.SeriesPoint(kvp.Key, kvp.Value))
                        Next
                    End If
                    _receivedSeries.Label.TextPattern = "{V:n2}"
                    _receivedSeries.CrosshairLabelPattern = "{S} : {V:n2}"
                Case "Sale"
                    If _salesPoints IsNot Nothing AndAlso _salesPoints.Any Then
                        For Each kvp In _salesPoints
                            _saleSeries.Points.Add(New DevExpress.XtraCharts.SeriesPoint(kvp.Key, kvp.Value))
                        Next
                    End If
                    _saleSeries.Label.TextPattern = "{V:n2}"
                    ' A single line is on screen, so the crosshair label carries the date in the
                    ' same dd MMM yy format as the X axis labels.
                    _saleSeries.CrosshairLabelPattern = "{A:dd MMM yy} : {V:n2}"

                Case "Purchase"
                    If _purchasePoints IsNot Nothing AndAlso _purchasePoints.Any Then
                        For Each kvp In _purchasePoints
                            _purchaseSeries.Points.Add(New DevExpress.XtraCharts.SeriesPoint(kvp.Key, kvp.Value))
                        Next
                    End If
                    _purchaseSeries.Label.TextPattern = "{V:n2}"
                    _purchaseSeries.CrosshairLabelPattern = "{A:dd MMM yy} : {V:n2}"

                Case "Expense"
                    If _expensePoints2 IsNot Nothing AndAlso _expensePoints2.Any Then
                        For Each kvp In _expensePoints2
                            _expenseSeries.Points.Add(New DevExpress.XtraCharts.SeriesPoint(kvp.Key, kvp.Value))
                        Next
                    End If
                    _expenseSeries.Label.TextPattern = "{V:n2}"
                    _expenseSeries.CrosshairLabelPattern = "{A:dd MMM yy} : {V:n2}"

                Case "Amount Received"
                    If _expensePoints IsNot Nothing AndAlso _expensePoints.Any Then
                        For Each kvp In _expensePoints
                            _receivedSeries.Points.Add(New DevExpress.XtraCharts.SeriesPoint(kvp.Key, kvp.Value))
                        Next
                    End If
                    _receivedSeries.Label.TextPattern = "{V:n2}"
                    _receivedSeries.CrosshairLabelPattern = "{A:dd MMM yy} : {V:n2}"
            End Select
            ' Replays the slide animation on the newly bound points.
            _chartControl2.Animate()
        Catch ex As Exception
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
        ' Sits after the Try/Catch, so the loading icon is replaced with the refresh icon whether
        ' binding succeeded or failed.
        RefreshRecentActivityButton.Image = ImageResources.IconNewRefreshBlue22
    End Sub

    Private Sub OnRefreshSummaryClick(ByVal sender As Object, ByVal e As EventArgs) Handles RefreshVitalStatsButton.Click
        RefreshSummary()
    End Sub

    ''' <summary>
    ''' Starts the summary-counter load only when its worker is idle. Repeated clicks during a load
    ''' are ignored, and the loading icon shows until ShowSummaryValues restores it.
    ''' </summary>
    Friend Sub RefreshSummary()
        If Not _vitalStatsWorker.IsBusy Then
            RefreshVitalStatsButton.Image = ImageResources.IconLoadingBlue20
            _vitalStatsWorker.WorkerSupportsCancellation = True
            _vitalStatsWorker.RunWorkerAsync()
        End If
    End Sub

    ''' <summary>
    ''' Any exception from GetCounters is swallowed, so _invoiceLabels keeps whatever dictionary it
    ''' held before this run.
    ''' </summary>
    Private Sub LoadSummaryValues(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles _vitalStatsWorker.DoWork

        Try
            _invoiceLabels = DashboardQueries.GetCounters()

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Reads six fixed keys from _invoiceLabels. Each key string must match what
    ''' DashboardQueries.GetCounters puts in the dictionary, or the lookup fails.
    ''' </summary>
    Private Sub ShowSummaryValues(ByVal sender As Object, _
                    ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles _vitalStatsWorker.RunWorkerCompleted

        OutstandingAmountLabel.Text = _invoiceLabels("outstanding.amount")

        UnpaidInvoiceLabel.Text = _invoiceLabels("invoice.unpaid.count")

        UnpaidPurchasesLabel.Text = _invoiceLabels("purchase.unpaid.count")

        OverdueInvoiceLabel.Text = _invoiceLabels("invoice.overdue.count")

        OpenQuotationLabel.Text = _invoiceLabels("quotation.open.count")

        StaffPresentLabel.Text = _invoiceLabels("staff.present.count")

        RefreshVitalStatsButton.Image = ImageResources.IconNewRefreshBlue22
    End Sub
    ''' <summary>
    ''' Copies the chosen period from QuickInfoSearchTypeComboBox before starting the worker. The
    ''' same idle check as the other refreshes applies, so only one invoice summary load runs at a
    ''' time.
    ''' </summary>
    Friend Sub RefreshInvoiceSummary()
        If Not _invoiceWorker.IsBusy Then
            RefreshQuickInfoButton.Image = ImageResources.IconLoadingBlue20
            _invoicePeriod = QuickInfoSearchTypeComboBox.SelectedItem.ToString()
            _invoiceWorker.WorkerSupportsCancellation = True
            _invoiceWorker.RunWorkerAsync()
        End If
    End Sub

    ''' <summary>
    ''' Fetches the period totals inside a Try that discards errors. LoadReminderCount then runs
    ''' outside that Try, so an exception from it is not caught here. Its result is in
    ''' _reminderCount before the completed handler reads it.
    ''' </summary>
    Private Sub LoadInvoiceSummary(ByVal sender As Object, _
                    ByVal e As System.ComponentModel.DoWorkEventArgs) Handles _invoiceWorker.DoWork
        Try
            _invoiceValues = DashboardQueries.GetSummary(_invoicePeriod)


        Catch ex As Exception
        End Try
        LoadReminderCount()
    End Sub
    ''' <summary>
    ''' Fills the quick-info labels from fixed keys in _invoiceValues, then shows or hides the
    ''' reminder badge.
    ''' </summary>
    Private Sub ShowInvoiceSummary(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles _invoiceWorker.RunWorkerCompleted
        _lblquicktotalsale.Text = _invoiceValues("invoice.total")
        _lblquickinvcount.Text = _invoiceValues("invoice.count")
        _lblquickamtrec.Text = _invoiceValues("amount.received")
        QuickAmountPaidLabel.Text = _invoiceValues("amount.paid")
        RefreshQuickInfoButton.Image = ImageResources.IconNewRefreshBlue22
        ' The badge is hidden when the count is exactly "0". Any other string, such as "3", leaves
        ' it visible with that text.
        ReminderCountLabel.Text = _reminderCount
        If _reminderCount = "0" Then
            ReminderCountLabel.Text = _reminderCount
            ReminderCountLabel.Visible = False
        Else
            ReminderCountLabel.Text = _reminderCount
            ReminderCountLabel.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Counts today's undismissed reminders into _reminderCount as a string. The current time is
    ''' passed as a parameter, and DATEDIFF by day compares only calendar dates.
    ''' </summary>
    Private Sub LoadReminderCount()
        ' DATEDIFF(day, ReminderDate, @TranDate) = 0 keeps reminders dated on the same calendar
        ' day as now. For example, a reminder at 09:00 today checked at 17:00 gives 0 and is
        ' counted, while one from yesterday gives 1 and is not.
        Dim query As String = "Select Count(Id) as Expr1 from ReminderRegister where DATEDIFF(day, ReminderDate, @TranDate) = 0 and  Dismissed = 0"
        Using cxn As New SqlCeConnection(_connectionString)
            Using cmd As New SqlCeCommand(query, _
                                       cxn)
                cmd.Parameters.AddWithValue("TranDate", Now)

                cxn.Open()
                Using dr As SqlCeDataReader = cmd.ExecuteReader
                    If dr.Read() Then
                        ' A missing row and a DBNull value both give "0", so _reminderCount always
                        ' ends up as a digit string. ShowInvoiceSummary relies on that when it
                        ' compares against "0".
                        If dr.Item("Expr1") IsNot DBNull.Value Then
                            _reminderCount = dr.Item("Expr1").ToString()
                        Else
                            _reminderCount = "0"
                        End If
                    Else
                        _reminderCount = "0"
                    End If
                End Using
            End Using
        End Using
    End Sub
    ''' <summary>
    ''' Sums today's non-deleted sale invoice totals into _reportCustomerName. The field name does
    ''' not describe the value it holds here.
    ''' </summary>
    Private Sub LoadSalesTotal()
        Dim query As String = "Select Sum(TotalAmount) as Expr1 from SaleInvoices where DATEDIFF(day, TranDate, @TranDate)= 0 and Deleted = 0"

        Using cxn As New SqlCeConnection(_connectionString)
            Using cmd As New SqlCeCommand(query, cxn)
                cmd.Parameters.AddWithValue("TranDate", Now)
                cxn.Open()
                Using dr As SqlCeDataReader = cmd.ExecuteReader
                    If dr.Read() Then
                        ' SUM over no matching rows returns NULL, which shows up here as DBNull
                        ' and becomes "0" instead of a formatted amount. Non-null totals go
                        ' through FormatAmount.
                        If dr.Item("Expr1") IsNot DBNull.Value Then
                            _reportCustomerName = AppUtilities.FormatAmount(CDec(dr.Item("Expr1").ToString()))
                        Else
                            _reportCustomerName = "0"
                        End If
                    Else
                        _reportCustomerName = "0"
                    End If
                End Using
            End Using
        End Using

    End Sub
    ''' <summary>
    ''' Stores today's receipts total in _receiptsTotal, using the same read pattern as
    ''' LoadSalesTotal: a formatted amount, or "0" when there is none.
    ''' </summary>
    Private Sub LoadReceiptsTotal()
        ' Counts only payments booked against CLIENT or SALE accounts, dated today, not deleted,
        ' and with no ReturnTranId. Rows linked to a return transaction are left out.
        Dim query As String = "Select SUM(Amount) as Expr1 from PaymentRegister where (AccountType = 'CLIENT' OR AccountType = 'SALE') and DATEDIFF(day, TranDate, @TranDate) = 0 and ReturnTranId IS NULL and Deleted = 0"

        Using cxn As New SqlCeConnection(_connectionString)
            Using cmd As New SqlCeCommand(query, cxn)
                cmd.Parameters.AddWithValue("TranDate", Now)
                cxn.Open()
                Using dr As SqlCeDataReader = cmd.ExecuteReader
                    If dr.Read() Then
                        If dr.Item("Expr1") IsNot DBNull.Value Then
                            _receiptsTotal = AppUtilities.FormatAmount(CDec(dr.Item("Expr1").ToString()))
                        Else
                            _receiptsTotal = "0"
                        End If
                    Else
                        _receiptsTotal = "0"
                    End If
                End Using
            End Using
        End Using
    End Sub

#Region "Client outstanding"
    ''' <summary>
    ''' Loads every non-deleted client id, then asks BillingData for each client's balance one call
    ''' at a time, so the cost grows with the number of clients. The Fill call opens and closes the
    ''' connection itself.
    ''' </summary>
    Private Sub LoadClientOutstanding()
        Dim clientTable As New DataTable
        Dim totalOutstanding As Decimal
        Using cxn As New SqlCeConnection(_connectionString)
            Using cmd As New SqlCeCommand("SELECT ClientId from ClientRegister where Deleted = 0 Order By Id Desc", cxn)
                Using dat As New SqlCeDataAdapter(cmd)
                    clientTable.Clear()

                    dat.Fill(clientTable)
                End Using
            End Using
        End Using

        totalOutstanding = 0
        If clientTable.Rows.Count > 0 Then
            Dim balance As Decimal
            balance = 0
            For Each row As DataRow In clientTable.Rows
                balance = BillingData.GetAccountBalance(row("ClientId").ToString(), "CLIENT")
                ' Only negative balances add to the total, and positive ones are ignored. For
                ' example, balances -500, 200 and -150 give a total of -650.
                If balance < 0 Then
                    totalOutstanding = totalOutstanding + balance
                End If
            Next
        End If
        ' Negates the total so it displays as a positive figure. The -650 from the example above
        ' is formatted as 650. With no clients, or none with a negative balance, the result is 0.
        _clientOutstanding = AppUtilities.FormatAmount(totalOutstanding * -1)
    End Sub
#End Region


#Region "Unpaid and overdue counts"
    ''' <summary>
    ''' Counts purchases that are not deleted, not PAID, and have ShowStatus = 1. The count is then
    ''' stored in _reportCategoryName as display text.
    ''' </summary>
    Private Sub LoadUnpaidPurchases()
        Using cxn As New SqlCeConnection(_connectionString)
            Using cmd As New SqlCeCommand("SELECT Count(Id) as Expr1 from ProductPurchases WHERE Deleted = 0 and NOT Status = 'PAID' and ShowStatus = 1", cxn)
                cxn.Open()
                Using dr As SqlCeDataReader = cmd.ExecuteReader
                    If dr.Read() Then
                        If dr.Item("Expr1") IsNot DBNull.Value Then
                            _reportCategoryName = dr.Item("Expr1").ToString()
                        Else
                            _reportCategoryName = "0"
                        End If
                    Else
                        _reportCategoryName = "0"
                    End If
                End Using
            End Using
        End Using
        ' The label prefix is added after the lookup, so the field ends up as, for example,
        ' "Unpaid Purchases : 4", or "Unpaid Purchases : 0" when nothing is found.
        _reportCategoryName = "Unpaid Purchases : " & _reportCategoryName
    End Sub

    ''' <summary>
    ''' Works the same way as LoadUnpaidPurchases but against SaleInvoices. The result goes into
    ''' _reportDateRange as "Unpaid Invoices : n".
    ''' </summary>
    Private Sub LoadUnpaidInvoices()
        Using cxn As New SqlCeConnection(_connectionString)
            Using cmd As New SqlCeCommand("SELECT Count(Id) as Expr1 from SaleInvoices WHERE Deleted = 0 and NOT Status = 'PAID' and ShowStatus = 1", cxn)
                cxn.Open()
                Using dr As SqlCeDataReader = cmd.ExecuteReader
                    If dr.Read() Then
                        If dr.Item("Expr1") IsNot DBNull.Value Then
                            _reportDateRange = dr.Item("Expr1").ToString()
                        Else
                            _reportDateRange = "0"
                        End If
                    Else
                        _reportDateRange = "0"
                    End If
                End Using
            End Using
        End Using
        _reportDateRange = "Unpaid Invoices : " & _reportDateRange
    End Sub

    ''' <summary>
    ''' The query fetches all non-PAID visible invoices, and the loop then narrows them to overdue
    ''' ones in memory. The result goes into _overdueInvoicesText as "Overdue Invoices : n".
    ''' </summary>
    Private Sub LoadOverdueInvoices()
        Dim overdueCount As Integer = 0
        Dim invoiceTable As New DataTable
        Using cxn As New SqlCeConnection(_connectionString)
            cxn.Open()
            Using cmd As New SqlCeCommand("SELECT Id, ShowStatus, Status, DueDate from SaleInvoices WHERE Deleted = 0 and NOT Status = 'PAID' and ShowStatus = 1", cxn)
                Using da As New SqlCeDataAdapter(cmd)
                    invoiceTable = New DataTable()
                    da.Fill(invoiceTable)
                End Using
            End Using
        End Using
        ' The counter i moves in step with the For Each loop, so Rows(i) is always the same row as
        ' the loop variable.
        Dim i As Integer = 0
        For Each row As DataRow In invoiceTable.Rows
            ' Only UNPAID and PARTIAL statuses count, so any other non-PAID status the query
            ' returns is skipped. Rows with no DueDate are skipped as well.
            If (invoiceTable.Rows(i).Item("Status") = "UNPAID" OrElse invoiceTable.Rows(i).Item("Status") = "PARTIAL") Then
                If invoiceTable.Rows(i).Item("DueDate") IsNot DBNull.Value Then
                    ' The comparison includes the time of day. An invoice due today at 00:00
                    ' already counts as overdue when this runs at 10:00.
                    If CDate(invoiceTable.Rows(i).Item("DueDate")) < Now Then
                        overdueCount = overdueCount + 1
                    End If
                End If
            End If
            i = i + 1
        Next
        _overdueInvoicesText = "Overdue Invoices : " & overdueCount
    End Sub
#End Region
End Class
