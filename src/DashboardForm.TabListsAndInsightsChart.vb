' Fills the dashboard's list tabs with today's figures and draws its insights pie chart. Loading
' is split into pairs: a DoWork-style method queries the SQL Server Compact database into a
' form-level DataTable, and the matching completed method runs back on the UI thread. That
' completed method binds the table to a grid and switches between the grid and a "no records"
' image, and _forceEmpty can force the image on. Handlers for the client-balance, transaction and
' alert workers are attached on the first refresh only, guarded by pending flags. The chart
' follows the same shape: RefreshChart copies the combo selections into fields, LoadChartData
' fetches totals from InvoiceChartReport, and OnChartDataCompleted rebuilds the single pie series
' that InitializeChart set up.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting.Native
Imports System.Data.SqlServerCe
Imports System.Net
Imports System.Runtime.InteropServices
Imports System.Web.UI
Imports System.Windows
Imports System.Windows.Forms.DataVisualization.Charting
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraBars.Docking2010.Views.Tabbed
Imports DevExpress.XtraEditors.TextEdit
Imports DevExpress.XtraExport.Helpers
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraPrinting
Imports System.Net.NetworkInformation
Imports System.Security.Cryptography
Imports DevExpress.Charts.Native
Imports DevExpress.XtraCharts

Partial Public Class DashboardForm
	Inherits System.Windows.Forms.Form

	Private Sub LoadDailyTransactions(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
		Dim dt As New DataTable()
		' Expenses: PaidTo becomes the name, with the newest first by Id.
		Dim query As String = "SELECT PaidTo, Amount from ExpenseRegister where Deleted = 0 and DATEDIFF(day, TranDate, @Date)= 0 Order By Id Desc"
		Using con As New SqlCeConnection(_connectionString)
			Using cmd As New SqlCeCommand(query, con)
				cmd.Parameters.AddWithValue("@Date", DateAndTime.Now)
				Using adp As New SqlCeDataAdapter(cmd)
					adp.Fill(dt)
				End Using
			End Using
		End Using
		For Each row As DataRow In dt.Rows
			_customerTable.Rows.Add(row("PaidTo").ToString(), "Expense", row("Amount"))
		Next

		' Supplier payments are joined to SupplierRegister on AccountId so the grid shows the
		' supplier's CompanyName rather than its id.
		query = "SELECT S.CompanyName, P.Amount from PaymentRegister P, SupplierRegister S where S.Id = P.AccountId and P.AccountType = 'SUPPLIER' and P.Deleted = 0 and DATEDIFF(day, P.TranDate, @Date)= 0 Order By P.Id Desc"
		Using con As New SqlCeConnection(_connectionString)
			Using cmd As New SqlCeCommand(query, con)
				cmd.Parameters.AddWithValue("@Date", DateAndTime.Now)
				Using adp As New SqlCeDataAdapter(cmd)
					' A fresh DataTable is needed here, because filling the previous one would
					' merge these columns and rows into the expense results.
					dt = New DataTable()
					adp.Fill(dt)
				End Using
			End Using
		End Using
		For Each row As DataRow In dt.Rows
			_customerTable.Rows.Add(row("CompanyName").ToString(), "Supplier Payment", row("Amount"))
		Next

		' Staff payments store only the AccountId, so the name is looked up through
		' AppUtilities.GetEmployeeName, with one call per payment row.
		query = "SELECT AccountId, Amount from PaymentRegister where AccountType = 'EMPLOYEE' and Deleted = 0 and DATEDIFF(day, TranDate, @Date)= 0 Order By Id Desc"
		Using con As New SqlCeConnection(_connectionString)
			Using cmd As New SqlCeCommand(query, con)
				cmd.Parameters.AddWithValue("@Date", DateAndTime.Now)
				Using adp As New SqlCeDataAdapter(cmd)
					dt = New DataTable()
					adp.Fill(dt)
				End Using
			End Using
		End Using
		For Each row As DataRow In dt.Rows
			_customerTable.Rows.Add(AppUtilities.GetEmployeeName(row("AccountId").ToString()), "Staff Payment", row("Amount"))
		Next

		' Sale returns are the PaymentRegister rows that carry a ReturnTranId, whatever their
		' AccountType.
		query = "SELECT FullName, Amount from PaymentRegister where Deleted = 0 and DATEDIFF(day, TranDate, @Date)= 0 and Not ReturnTranId IS NULL Order By Id Desc"
		Using con As New SqlCeConnection(_connectionString)
			Using cmd As New SqlCeCommand(query, con)
				cmd.Parameters.AddWithValue("@Date", DateAndTime.Now)
				Using adp As New SqlCeDataAdapter(cmd)
					dt = New DataTable()
					adp.Fill(dt)
				End Using
			End Using
		End Using
		For Each row As DataRow In dt.Rows
			_customerTable.Rows.Add(row("FullName").ToString(), "Sale Return", row("Amount"))
		Next
	End Sub

	''' <summary>
	''' The empty check runs first and the _forceEmpty check second, so _forceEmpty wins and hides
	''' the grid even when rows exist. The grid is bound to the table in both cases.
	''' </summary>
	Private Sub OnDailyTransactionsCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
		If _customerTable.Rows.Count <= 0 Then
			FifthPictureBox.Visible = True
			SecondDataGrid.Visible = False
		Else
			FifthPictureBox.Visible = False
			SecondDataGrid.Visible = True
		End If

		If _forceEmpty Then
			FifthPictureBox.Visible = True
			SecondDataGrid.Visible = False
		End If

		SecondDataGrid.RowTemplate.Height = 30
		SecondDataGrid.DataSource = _customerTable
		' Column 2 holds the third value added to each row, the amount, so its numbers are
		' formatted under the en-IN culture.
		SecondDataGrid.Columns(2).DefaultCellStyle.FormatProvider = System.Globalization.CultureInfo.GetCultureInfo("en-IN")
	End Sub

	''' <summary>
	''' Clears the selection the grid gives its first row on binding, so no row looks selected after
	''' a refresh.
	''' </summary>
	Private Sub ClearDailyTransactionsSelection(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles SecondDataGrid.DataBindingComplete
		Me.SecondDataGrid.ClearSelection()
	End Sub

	Private Sub AmountDueTab_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles AmountDueTab.Enter
		RefreshClientBalances()
	End Sub

	''' <summary>
	''' Starts the client-balance load unless the worker is already running, in which case the call
	''' is ignored rather than queued. Handlers are attached only on the first call; attaching them
	''' every time would make one RunWorkerAsync run LoadClientBalances and its completion handler
	''' several times. The loading label is shown and the grid hidden until
	''' OnClientBalancesCompleted runs.
	''' </summary>
	Friend Sub RefreshClientBalances()
		If Not _clientBalancesWorker.IsBusy = True Then
			If _clientBalanceHandlersPending Then
				AddHandler _clientBalancesWorker.DoWork, AddressOf LoadClientBalances
				AddHandler _clientBalancesWorker.RunWorkerCompleted, AddressOf OnClientBalancesCompleted
				_clientBalanceHandlersPending = False
			End If
			SecondLabel.Visible = True
			ResultsGrid.Visible = False
			_clientBalancesWorker.RunWorkerAsync()
		End If
	End Sub

	''' <summary>
	''' Builds the list of clients with a negative balance. It loads every non-deleted client, adds
	''' a Balance column, fills it from BillingData.GetAccountBalance with the CLIENT account type,
	''' then drops rows matching Balance &gt;= 0. For example, balances of -500, 0 and 1200 leave
	''' only the -500 client. Rows with an empty ClientId get no balance lookup and keep a null
	''' Balance.
	''' </summary>
	Private Sub LoadClientBalances(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
		Dim rowIndex As Integer
		Dim balance As Decimal
		Using con As New SqlCeConnection(_connectionString)
			Using cmd As New SqlCeCommand("SELECT ClientId, FullName, MobileNo from ClientRegister where Deleted = 0 Order By Id Desc", con)
				Using adp As New SqlCeDataAdapter(cmd)
					_clientBalances = New DataTable()
					adp.Fill(_clientBalances)
				End Using
			End Using
		End Using
		_clientBalances.Columns.Add("Balance", GetType(Decimal))
		' rowIndex tracks the For Each position, so the value written through Rows(rowIndex) lands
		' on the same row as row.
		rowIndex = 0
		For Each row As DataRow In _clientBalances.Rows
			If row("ClientId").ToString() <> "" Then
				balance = BillingData.GetAccountBalance(row("ClientId").ToString(), "CLIENT")
				_clientBalances.Rows(rowIndex)("Balance") = balance
			End If
			rowIndex += 1
		Next
		AppUtilities.DeleteFilteredRows(_clientBalances, "Balance >= 0")
	End Sub

	Private Sub OnClientBalancesCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
		SecondLabel.Visible = False
		' Counting with DataViewRowState.CurrentRows leaves out rows marked Deleted but not yet
		' removed, which Rows.Count would still include.
		If _clientBalances.Select("", "", DataViewRowState.CurrentRows).Count() <= 0 Then
			NoRecordsAmtDueImage.Visible = True
			ResultsGrid.Visible = False
		Else
			NoRecordsAmtDueImage.Visible = False
			ResultsGrid.Visible = True
		End If

		If _forceEmpty Then
			NoRecordsAmtDueImage.Visible = True
			ResultsGrid.Visible = False
		End If

		ResultsGrid.RowTemplate.Height = 30
		ResultsGrid.DataSource = _clientBalances
		ResultsGrid.Columns(2).DefaultCellStyle.FormatProvider = System.Globalization.CultureInfo.GetCultureInfo("en-IN")
		' Column 0 is ClientId; it stays in the grid but hidden because ShowRowActionMenu reads it
		' from Cells(0).
		ResultsGrid.Columns(0).Visible = False
	End Sub

	Private Sub ClearClientBalancesSelection(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles ResultsGrid.DataBindingComplete
		Me.ResultsGrid.ClearSelection()
	End Sub

	Private Sub ClientBalancesDataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles ResultsGrid.DataError
		Call New NumericTypes().Execute(New Object() {Me, sender, e}, 2572902)
	End Sub

	''' <summary>
	''' Ignores header clicks (row index -1). For a data row, it opens RowContextMenu near the
	''' pointer, turning screen coordinates into form-relative ones by subtracting the form's
	''' location and fixed offsets. It then stores the row's ClientId in _lastSearchKey for
	''' OpenSelectedClientAccount.
	''' </summary>
	Private Sub ShowRowActionMenu(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles ResultsGrid.CellClick
		If e.RowIndex >= 0 Then
			Dim intX As Integer = System.Windows.Forms.Control.MousePosition.X - Me.Location.X - 5
			Dim intY As Integer = System.Windows.Forms.Control.MousePosition.Y - Me.Location.Y - 23
			Dim menuLocation As System.Drawing.Point = New System.Drawing.Point(intX, intY)
			Me.RowContextMenu.Show(Me, menuLocation)
			_lastSearchKey = ResultsGrid.Rows(e.RowIndex).Cells(0).Value.ToString()
		End If
	End Sub

	''' <summary>
	''' Opens CustomerAccountForm for the client clicked last and relies on ShowRowActionMenu having
	''' set _lastSearchKey first.
	''' </summary>
	Private Sub OpenSelectedClientAccount(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem02.Click
		If Not My.Forms.CustomerAccountForm.Visible Then
			' Hands the clicked ClientId over through SelectedId. If the member form is already
			' visible, the click does nothing.
			Me.SelectedId = _lastSearchKey
			My.Forms.CustomerAccountForm.Show(Me)
		End If
	End Sub

	Private Sub TabPageAmtRec_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles TabPageAmtRec.Enter
		RefreshTransactions()
	End Sub

	Public Sub RefreshTransactions()
		' The _transactionHandlersPending flag guards the one-time handler attachment, the same way
		' _clientBalanceHandlersPending does above.
		If Not _transactionsWorker.IsBusy = True Then
			If _transactionHandlersPending Then
				AddHandler _transactionsWorker.DoWork, AddressOf LoadTransactions
				AddHandler _transactionsWorker.RunWorkerCompleted, AddressOf OnTransactionsCompleted
				_transactionHandlersPending = False
			End If
			' Unlike RefreshClientBalances, no loading label is shown and the grid stays visible
			' while the load runs.
			_transactionsWorker.RunWorkerAsync()
		End If
	End Sub

	''' <summary>
	''' Replaces _expenseDataTable with today's receipts from clients and sales (FullName,
	''' Description, Amount), newest first.
	''' </summary>
	Private Sub LoadTransactions(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
		Using con As New SqlCeConnection(_connectionString)
			Using cmd As New SqlCeCommand("SELECT FullName, Description, Amount from PaymentRegister WHERE (AccountType = 'CLIENT' or AccountType = 'SALE') and Deleted = 0 and DATEDIFF(day, TranDate, @Date)= 0 Order By Id Desc", con)
				cmd.Parameters.AddWithValue("@Date", DateAndTime.Now)
				Using adp As New SqlCeDataAdapter(cmd)
					_expenseDataTable = New DataTable()
					adp.Fill(_expenseDataTable)
				End Using
			End Using
		End Using
	End Sub

	''' <summary>
	''' Uses the same visibility rule as the other lists: an empty table shows the image, and
	''' _forceEmpty overrides a non-empty result.
	''' </summary>
	Private Sub OnTransactionsCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
		If _expenseDataTable.Rows.Count <= 0 Then
			ImageNoRecordsAmtRec.Visible = True
			DataGridViewAmtRec.Visible = False
		Else
			ImageNoRecordsAmtRec.Visible = False
			DataGridViewAmtRec.Visible = True
		End If

		If _forceEmpty Then
			ImageNoRecordsAmtRec.Visible = True
			DataGridViewAmtRec.Visible = False
		End If

		DataGridViewAmtRec.RowTemplate.Height = 30
		DataGridViewAmtRec.DataSource = _expenseDataTable
		' Column 2 is Amount in this query's column order.
		DataGridViewAmtRec.Columns(2).DefaultCellStyle.FormatProvider = System.Globalization.CultureInfo.GetCultureInfo("en-IN")
	End Sub

	Private Sub ClearTransactionsSelection(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles DataGridViewAmtRec.DataBindingComplete
		Me.DataGridViewAmtRec.ClearSelection()
	End Sub

	Private Sub TransactionsDataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridViewAmtRec.DataError
		Call New NumericTypes().Execute(New Object() {Me, sender, e}, 2572902)
	End Sub

	Private Sub AlertsTab_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles AlertsTab.Enter
		RefreshAlerts()
	End Sub

	Public Sub RefreshAlerts()
		If Not _alertsWorker.IsBusy = True Then
			If _alertHandlersPending Then
				AddHandler _alertsWorker.DoWork, AddressOf LoadAlerts
				AddHandler _alertsWorker.RunWorkerCompleted, AddressOf OnAlertsCompleted
				_alertHandlersPending = False
			End If
			_alertsWorker.RunWorkerAsync()
		End If
	End Sub

	''' <summary>
	''' Replaces _alerts with the alerts whose AlertDate falls on the current calendar day, joined
	''' to the owning client for name and mobile number.
	''' </summary>
	Private Sub LoadAlerts(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
		Using con As New SqlCeConnection(_connectionString)
			Using cmd As New SqlCeCommand("SELECT C.FullName, C.MobileNo, A.Amount, A.PayType, A.ChequeNo from ClientRegister C, AlertRegister A where A.AccountID = C.ClientId and A.Deleted = 0 and DATEDIFF(day, A.AlertDate, @TranDate) = 0 Order By A.Id Desc", con)
				cmd.Parameters.AddWithValue("@TranDate", DateAndTime.Now)
				Using adp As New SqlCeDataAdapter(cmd)
					_alerts = New DataTable()
					adp.Fill(_alerts)
				End Using
			End Using
		End Using
	End Sub

	Private Sub OnAlertsCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
		If _alerts.Rows.Count <= 0 Then
			NoRecordsAlertsImage.Visible = True
			AlertsGrid.Visible = False
		Else
			NoRecordsAlertsImage.Visible = False
			AlertsGrid.Visible = True
		End If

		If _forceEmpty Then
			NoRecordsAlertsImage.Visible = True
			AlertsGrid.Visible = False
		End If

		AlertsGrid.RowTemplate.Height = 30
		AlertsGrid.DataSource = _alerts
		' Column 2 is the third selected column, Amount.
		AlertsGrid.Columns(2).DefaultCellStyle.FormatProvider = System.Globalization.CultureInfo.GetCultureInfo("en-IN")
	End Sub

	Private Sub ClearAlertsSelection(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles AlertsGrid.DataBindingComplete
		Me.AlertsGrid.ClearSelection()
	End Sub

	Private Sub AlertsDataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles AlertsGrid.DataError
		Call New NumericTypes().Execute(New Object() {Me, sender, e}, 2572902)
	End Sub

	Private Sub ReportError()
		Call New NumericTypes().Execute(New Object() {Me}, 1258324)
	End Sub

	''' <summary>
	''' Returns the last IPv4 address listed for this host's name, or an empty string when there is
	''' none; IPv6 entries are skipped. With two IPv4 entries listed, the second one is returned.
	''' </summary>
	Private Function GetLocalIpAddress() As String
		Dim cpuInfo = String.Empty
		Dim hostName As String = Dns.GetHostName()
		Dim ips As IPAddress() = Dns.GetHostEntry(hostName).AddressList
		For Each ip As IPAddress In ips
			If ip.AddressFamily = Net.Sockets.AddressFamily.InterNetwork Then
				cpuInfo = ip.ToString()
			End If
		Next
		Return cpuInfo
	End Function

	Private Sub ReportWorkerError(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
		Call New NumericTypes().Execute(New Object() {Me, sender, e}, 786884)
	End Sub


#Region "Dashboard Charts"

	''' <summary>
	''' Method to implement control to host Dashboard Charts
	''' </summary>
	Private Sub InitializeChart()
		' Sets up the single pie series once and docks the chart into InsightsChartPanel. A
		' placeholder point "Total" with value 0 is added so that Points(0) exists for the
		' exploded-points setup below; OnChartDataCompleted later clears it.
		Me._chartControl.BackColor = Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(244, Byte), Integer))
		Me._chartControl.BorderOptions.Visibility = DevExpress.Utils.DefaultBoolean.False
		Me._chartSeries.Points.Add(New DevExpress.XtraCharts.SeriesPoint("Total", New Double() {0}))
		Me._chartControl.Series.Add(Me._chartSeries)
		' Each label shows the argument, then on the next line the value with two decimals.
		Me._chartSeries.Label.TextPattern = "{A}:" + System.Environment.NewLine + " {V:n2}"
		Me._chartSeries.Label.Font = New System.Drawing.Font("Segoe UI", 8.0!, System.Drawing.FontStyle.Regular)
		' Points are sorted by argument text, so slices appear alphabetically rather than in
		' insertion order; the invoice view draws Due, Overdue, Paid.
		Me._chartSeries.SeriesPointsSorting = DevExpress.XtraCharts.SortingMode.Ascending
		Me._chartSeries.SeriesPointsSortingKey = DevExpress.XtraCharts.SeriesPointKey.Argument
		Me._chartSeries.LabelsVisibility = DevExpress.Utils.DefaultBoolean.True
		Dim view As DevExpress.XtraCharts.PieSeriesView = CType(Me._chartSeries.View, DevExpress.XtraCharts.PieSeriesView)
		' With Manual start mode, the fly-in animation plays only when Animate is called, which
		' OnChartDataCompleted does after each reload.
		Me._chartControl.AnimationStartMode = DevExpress.XtraCharts.ChartAnimationMode.Manual
		If view IsNot Nothing Then
			Dim animation As DevExpress.XtraCharts.PieFlyInAnimation = New DevExpress.XtraCharts.PieFlyInAnimation()
			animation.PointOrder = DevExpress.XtraCharts.PointAnimationOrder.Straight
			animation.Enabled = True
			view.Animation = animation
		End If
		CType(Me._chartSeries.Label, DevExpress.XtraCharts.PieSeriesLabel).Position = DevExpress.XtraCharts.PieSeriesLabelPosition.TwoColumns

		CType(Me._chartSeries.Label, DevExpress.XtraCharts.PieSeriesLabel).ResolveOverlappingMode = DevExpress.XtraCharts.ResolveOverlappingMode.Default
		CType(Me._chartSeries.Label, DevExpress.XtraCharts.PieSeriesLabel).ResolveOverlappingMinIndent = 5

		CType(Me._chartSeries.View, DevExpress.XtraCharts.PieSeriesView).ExplodedPoints.Add(Me._chartSeries.Points(0))
		CType(Me._chartSeries.View, DevExpress.XtraCharts.PieSeriesView).ExplodedDistancePercentage = 5
		' ExplodeMode All applies the 5 percent explosion to every slice, not only to the point
		' added to ExplodedPoints.
		CType(Me._chartSeries.View, DevExpress.XtraCharts.PieSeriesView).ExplodeMode = DevExpress.XtraCharts.PieExplodeMode.All
		CType(Me._chartSeries.View, DevExpress.XtraCharts.PieSeriesView).SweepDirection = DevExpress.XtraCharts.PieSweepDirection.Clockwise

		Dim table As DevExpress.XtraCharts.SimpleDiagram = CType(Me._chartControl.Diagram, DevExpress.XtraCharts.SimpleDiagram)
		table.Dimension = 1
		Dim chartTitle1 As New DevExpress.XtraCharts.ChartTitle()
		chartTitle1.Text = "Chart"
		chartTitle1.Visibility = DevExpress.Utils.DefaultBoolean.False
		Me._chartControl.Titles.Add(chartTitle1)
		Me._chartControl.Legend.Visibility = DevExpress.Utils.DefaultBoolean.False
		Me._chartControl.Legend.Font = New System.Drawing.Font("Segoe UI", 8.0!, System.Drawing.FontStyle.Regular)

		Me._chartControl.Dock = System.Windows.Forms.DockStyle.Fill
		Me.InsightsChartPanel.Controls.Add(Me._chartControl)
	End Sub

	''' <summary>
	''' Method to load Dash Charts 
	''' </summary>
	Friend Sub RefreshChart()
		' Refreshes the pie unless a load is already running. The combo selections are copied into
		' fields here on the UI thread for LoadChartData, which runs on the worker. Any period
		' other than the two listed falls back to 30 days. A missing selection throws inside the
		' Try and ends in the busy message box. The button shows a loading icon until
		' OnChartDataCompleted restores it.
		If Not Me._insightsChartWorker.IsBusy Then
			Try
				If Me.InsightsDateFilterComboBox.SelectedItem.ToString = "Last 30 days" Then
					Me._insightsPeriodDays = "30"
				ElseIf Me.InsightsDateFilterComboBox.SelectedItem.ToString = "Last 90 days" Then
					Me._insightsPeriodDays = "90"
				Else
					Me._insightsPeriodDays = "30"
				End If
				Me._insightsType = RecentInsightsTypeComboBox.SelectedItem.ToString
				Me.RefreshInsightsButton.Image = ImageResources.IconLoadingBlue20
				Me._insightsChartWorker.RunWorkerAsync()
			Catch ex As Exception
				System.Windows.Forms.MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
			End Try

		End If

	End Sub

	''' <summary>
	''' Backgroundworker DoWork Event to get required data
	''' </summary>
	''' <param name="sender"></param>
	''' <param name="e"></param>
	Private Sub LoadChartData(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles _insightsChartWorker.DoWork
		' The offset is written to InvoiceChartReport._defaultDayOffset before the totals are
		' requested; a period of "90" gives -90.
		Select Case Me._insightsPeriodDays
			Case "30"
				InvoiceChartReport._defaultDayOffset = -30
			Case "90"
				InvoiceChartReport._defaultDayOffset = -90
			Case Else
				InvoiceChartReport._defaultDayOffset = -30
		End Select
		' An insights type not listed here leaves _categoryTotals as it was.
		Select Case Me._insightsType
			Case "Paid, Overdue, Due Invoices Distribution"
				_categoryTotals = InvoiceChartReport.GetInvoiceTotals()
			Case "Sales, Purchases, Expenses Distribution"
				_categoryTotals = InvoiceChartReport.GetSummaryTotals()
			Case "Amount Received Payment Mode Distribution"
				_categoryTotals = InvoiceChartReport.GetPaymentModeTotals()
		End Select
	End Sub

	''' <summary>
	''' Backgroundworker DoWork completed Event to load processed data into charts
	''' </summary>
	''' <param name="sender"></param>
	''' <param name="e"></param>
	Private Sub OnChartDataCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles _insightsChartWorker.RunWorkerCompleted
		' Rebuilds the pie from _categoryTotals: the series is removed, its points are replaced,
		' and it is added back before Animate. The branch taken depends on the same _insightsType
		' string LoadChartData used, and if none matches the series stays removed. Any exception,
		' such as a missing key, shows the busy message box, and the refresh icon is restored
		' either way.
		Try
			Me._chartControl.Series.Remove(Me._chartSeries)
			Select Case Me._insightsType
				Case "Paid, Overdue, Due Invoices Distribution"
					' These keys must be present in the totals. The values become Decimal for the
					' all-zero test and are converted back to Double for the points.
					Dim totalA As Decimal = New Decimal(_categoryTotals("TotalInvoicesAmount"))
					Dim paidA As Decimal = New Decimal(_categoryTotals("PaidInvoicesAmount"))
					Dim dueA As Decimal = New Decimal(_categoryTotals("DueInvoicesAmount"))
					Dim overDueA As Decimal = New Decimal(_categoryTotals("OverdueInvoicesAmount"))
					Me._chartSeries.Points.Clear()
					Me._chartSeries.Points.Add(New DevExpress.XtraCharts.SeriesPoint("Paid", New Double() {Convert.ToDouble(paidA)}))
					Me._chartSeries.Points.Add(New DevExpress.XtraCharts.SeriesPoint("Due", New Double() {Convert.ToDouble(dueA)}))
					Me._chartSeries.Points.Add(New DevExpress.XtraCharts.SeriesPoint("Overdue", New Double() {Convert.ToDouble(overDueA)}))
					Me._chartControl.Series.Add(Me._chartSeries)
					Me._chartControl.Animate()
					' NoChartImage covers an all-zero pie. TotalInvoicesAmount only takes part in
					' this test and is never drawn as a slice.
					If totalA = 0 And paidA = 0 And dueA = 0 And overDueA = 0 Then
						Me.NoChartImage.Visible = True
					Else
						Me.NoChartImage.Visible = False
					End If
				Case "Sales, Purchases, Expenses Distribution"
					Dim purchaseA As Decimal = New Decimal(_categoryTotals("purchase"))
					Dim expenseA As Decimal = New Decimal(_categoryTotals("expense"))
					Dim saleA As Decimal = New Decimal(_categoryTotals("sale"))
					Me._chartSeries.Points.Clear()
					Me._chartSeries.Points.Add(New DevExpress.XtraCharts.SeriesPoint("Sale", New Double() {Convert.ToDouble(saleA)}))
					Me._chartSeries.Points.Add(New DevExpress.XtraCharts.SeriesPoint("Purchase", New Double() {Convert.ToDouble(purchaseA)}))
					Me._chartSeries.Points.Add(New DevExpress.XtraCharts.SeriesPoint("Expense", New Double() {Convert.ToDouble(expenseA)}))
					Me._chartControl.Series.Add(Me._chartSeries)
					Me._chartControl.Animate()
					If saleA = 0 And expenseA = 0 And purchaseA = 0 Then
						Me.NoChartImage.Visible = True
					Else
						Me.NoChartImage.Visible = False
					End If
				Case "Amount Received Payment Mode Distribution"
					Me._chartSeries.Points.Clear()
					' Adds one slice per key in the totals, whatever payment modes they contain;
					' the slices are then ordered by argument as set in InitializeChart.
					For Each kvpChartData As KeyValuePair(Of String, Double) In _categoryTotals
						Me._chartSeries.Points.Add(New DevExpress.XtraCharts.SeriesPoint(kvpChartData.Key, New Double() {kvpChartData.Value}))
					Next
					Me._chartControl.Series.Add(Me._chartSeries)
					Me._chartControl.Animate()

					' Stops at the first non-zero value; an empty dictionary leaves the flag True
					' and shows NoChartImage.
					Dim flgNoDataFound2 As Boolean = True
					For Each kvpChartData As KeyValuePair(Of String, Double) In _categoryTotals
						If kvpChartData.Value <> 0 Then
							flgNoDataFound2 = False
							Exit For
						End If
					Next
					If flgNoDataFound2 Then
						Me.NoChartImage.Visible = True
					Else
						Me.NoChartImage.Visible = False
					End If
			End Select
		Catch ex As Exception
			System.Windows.Forms.MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
		End Try
		Me.RefreshInsightsButton.Image = ImageResources.IconNewRefreshBlue22

	End Sub

#End Region

	''' <summary>
	''' Changing the insights type reloads at once. Changing the date filter only moves focus to the
	''' refresh button, so a new period takes effect on the next click.
	''' </summary>
	Private Sub OnInsightsTypeChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RecentInsightsTypeComboBox.SelectedIndexChanged
		RefreshChart()
	End Sub

	Private Sub FocusRefreshInsightsButton(ByVal sender As Object, ByVal e As EventArgs) Handles InsightsDateFilterComboBox.SelectedIndexChanged
		Me.RefreshInsightsButton.Focus()
	End Sub

	Private Sub RefreshInsightsButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RefreshInsightsButton.Click
		RefreshChart()
	End Sub

End Class
