' Builds a sales, purchase and expense trend screen comparing the most recent 90 days against the
' 90 days before them. On load the form checks view rights, fixes the window start, prepares three
' result tables and starts a background worker. The worker runs three database loaders that fill
' the tables and the shared total and previous-period fields. The completion handler then runs on
' the UI thread and draws one chart per area, with change labels built by FormatPercentChange and
' colored by GetChangeColor. Closing while the worker runs is deferred until the worker finishes.
Imports System.ComponentModel
Imports System.Data.SqlServerCe
Imports System.Windows.Forms.DataVisualization.Charting
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports System.Globalization
Imports System.Threading.Thread

''' <summary>
''' The per-area fields are written by the worker thread in the Get methods and read by the Show
''' methods only after RunWorkerCompleted, so those two groups must keep running in that order.
''' </summary>
Public Class BusinessAnalysisForm
    Dim sqlConnectionString As String = BillingData.GetConnectionString()
    Dim sqlConnection As New SqlCeConnection(sqlConnectionString)
    ''' <summary>
    ''' Currency symbol from the en-IN culture, prefixed to every amount label and tooltip
    ''' regardless of the machine's culture.
    ''' </summary>
    Dim sysCurrencySymbol As String = CultureInfo.CreateSpecificCulture("en-IN").NumberFormat.CurrencySymbol
    ''' <summary>
    ''' Set by FormClosing when the user closes mid-load, so the completion handler closes the form
    ''' instead of drawing charts.
    ''' </summary>
    Dim IsCancelled As Boolean = False
    ''' <summary>
    ''' One row per day of the recent window (90 rows per load), shaped by SetTable and read by
    ''' ShowSaleChart; the purchase and expense tables below work the same way.
    ''' </summary>
    Dim dtInvoiceData As New DataTable
    ''' <summary>
    ''' Total* holds recent-window sums built up day by day; Previous* holds the earlier window's
    ''' figures; both are compared in the Show methods.
    ''' </summary>
    Dim TotalInvoiceCount, PreviousSaleCount As Integer
    Dim TotalInvoiceValue, PreviousSaleValue As Decimal
    Dim dtPurchaseData As New DataTable
    Dim TotalPurchaseCount, PreviousPurchaseCount As Integer
    Dim TotalPurchaseValue, PreviousPurchaseValue As Decimal
    Dim dtExpenseData As New DataTable
    Dim TotalExpenseCount, PreviousExpenseCount As Integer
    Dim TotalExpenseValue, PreviousExpenseValue As Decimal
    ''' <summary>
    ''' Start of the whole 180-day span; FromDate.AddDays(90) is the boundary between the previous
    ''' and recent windows in every query and filter.
    ''' </summary>
    Dim FromDate As Date

    ''' <summary>
    ''' The rights check runs before anything is loaded; Exit Sub after Close keeps the form from
    ''' starting the worker once access is denied.
    ''' </summary>
    Private Sub frmanalysisbusinesstrend_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        If (UserRights.IsAllowed("business_analysis_report", "View")) = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.Close()
            Exit Sub
        End If
        ' FromDate must be set before RefreshAnalysis because the worker's queries read it.
        FromDate = AppUtilities.AddDaysTo(Now, -180)
        SetTable()
        RefreshAnalysis()
    End Sub
    ''' <summary>
    ''' All three tables use the same column names so the chart loops can read "DayCount" and
    ''' "TotalAmount" alike; the expense table keeps "TotalAmount" even though its source column is
    ''' Amount.
    ''' </summary>
    Private Sub SetTable()
        dtInvoiceData.Columns.Add("DayCount", GetType(String))
        dtInvoiceData.Columns.Add("InvoiceCount", GetType(String))
        dtInvoiceData.Columns.Add("TotalAmount", GetType(String))
        dtPurchaseData.Columns.Add("DayCount", GetType(String))
        dtPurchaseData.Columns.Add("InvoiceCount", GetType(String))
        dtPurchaseData.Columns.Add("TotalAmount", GetType(String))
        dtExpenseData.Columns.Add("DayCount", GetType(String))
        dtExpenseData.Columns.Add("InvoiceCount", GetType(String))
        dtExpenseData.Columns.Add("TotalAmount", GetType(String))
    End Sub
    ''' <summary>
    ''' Public entry point that starts the worker; the IsBusy guard stops a second run from
    ''' overlapping one that is still filling the shared fields.
    ''' </summary>
    Public Sub RefreshAnalysis()
        If (DataWorker.IsBusy <> True) Then
            LoadingImage.Visible = True
            DataWorker.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    ''' <summary>
    ''' Runs off the UI thread and touches no controls; its three loaders run one after another, and
    ''' any exception surfaces as e.Error in the completion handler.
    ''' </summary>
    Private Sub DataWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles DataWorker.DoWork
        GetSaleData()
        GetPurchaseData()
        GetExpenseData()
    End Sub

    ''' <summary>
    ''' The IsCancelled branch comes first so a deferred close finishes without drawing; by then
    ''' IsBusy is false, so FormClosing lets the close through.
    ''' </summary>
    Private Sub DataWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles DataWorker.RunWorkerCompleted
        If (IsCancelled = True) Then
            Me.Close()
            IsCancelled = False
            Exit Sub
        End If
        LoadingImage.Visible = False
        ' On error no chart is drawn, but the loading image has already been hidden above.
        If e.Error IsNot Nothing Then
            MessageBox.Show("Unable to load analysis data: " & e.Error.Message, "Oops", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ShowSaleChart()
        ShowPurchaseChart()
        ShowExpenseChart()
    End Sub
    ''' <summary>
    ''' Loads every sale row from FromDate onward once, then derives the previous-window figures and
    ''' the 90 daily points in memory with DataTable.Compute instead of running further queries.
    ''' </summary>
    Private Sub GetSaleData()
        Dim dtSale As New DataTable
        Using sqlConnection As New SqlCeConnection(sqlConnectionString)
            Dim strSelect As String = "SELECT TranDate, TotalAmount from SaleInvoices where TranDate >= @FromDate and Deleted = 0"
            Using sqlCommand As New SqlCeCommand(strSelect, sqlConnection)
                sqlCommand.Parameters.AddWithValue("FromDate", FromDate)
                Using sqlAdapter As New SqlCeDataAdapter(sqlCommand)
                    ' Fill opens and closes the connection itself, so no explicit Open is needed.
                    sqlAdapter.Fill(dtSale)
                End Using
            End Using
        End Using
        ' Previous window is FromDate up to, but not including, FromDate plus 90 days. SUM over no
        ' matching rows yields DBNull, which the IIf turns into zero. IIf evaluates both branches,
        ' so Compute runs twice.
        PreviousSaleValue = IIf(IsDBNull(dtSale.Compute("SUM(TotalAmount)", "TranDate < #" & FormatDateForQuery(FromDate.AddDays(90)) & "#")), "0", dtSale.Compute("SUM(TotalAmount)", "TranDate < #" & FormatDateForQuery(FromDate.AddDays(90)) & "#"))
        ' The filter date is written as an MM/dd/yyyy literal inside #...# because DataTable
        ' expressions parse date literals in that format.
        PreviousSaleCount = IIf(IsDBNull(dtSale.Compute("Count(TotalAmount)", "TranDate < #" & FormatDateForQuery(FromDate.AddDays(90)) & "#")), "0", dtSale.Compute("Count(TotalAmount)", "TranDate < #" & FormatDateForQuery(FromDate.AddDays(90)) & "#"))

        Dim DayCounter As Integer = 0
        ' The recent window starts at midnight of the boundary day and walks forward one calendar
        ' day per iteration, giving exactly 90 days.
        Dim iDate As Date = FromDate.AddDays(90).Date
        Dim DaySaleValue As Decimal = 0
        Dim DaySaleCount As Integer = 0
        While DayCounter <> 90
            ' Each filter matches rows whose date equals that day's midnight value. Days with no
            ' rows give a count of 0 and a DBNull sum, so the IIf puts 0 in the chart point.
            DaySaleCount = IIf(IsDBNull(dtSale.Compute("Count(TotalAmount)", "TranDate = #" & FormatDateForQuery(iDate) & "#")), "0", dtSale.Compute("Count(TotalAmount)", "TranDate = #" & FormatDateForQuery(iDate) & "#"))
            DaySaleValue = IIf(IsDBNull(dtSale.Compute("SUM(TotalAmount)", "TranDate = #" & FormatDateForQuery(iDate) & "#")), "0", dtSale.Compute("SUM(TotalAmount)", "TranDate = #" & FormatDateForQuery(iDate) & "#"))
            ' DayCounter + 1 makes the X values run from 1 to 90, matching the 0–90 axis set in
            ' ShowSaleChart.
            dtInvoiceData.Rows.Add(DayCounter + 1, DaySaleCount, DaySaleValue)
            ' Totals are built up from the daily figures, so the recent-window totals cover only
            ' the 90 walked days.
            TotalInvoiceCount += DaySaleCount
            TotalInvoiceValue += DaySaleValue
            DayCounter = DayCounter + 1
            iDate = iDate.AddDays(1)
        End While
    End Sub
    ''' <summary>
    ''' Same flow as GetSaleData, applied to ProductPurchases keyed by PurchaseDate; it fills
    ''' dtPurchaseData and the purchase totals.
    ''' </summary>
    Private Sub GetPurchaseData()
        Dim dtPurchase As New DataTable
        Using sqlConnection As New SqlCeConnection(sqlConnectionString)
            Dim strSelect As String = "SELECT PurchaseDate, TotalAmount from ProductPurchases where PurchaseDate >= @FromDate and Deleted = 0"
            Using sqlCommand As New SqlCeCommand(strSelect, sqlConnection)
                sqlCommand.Parameters.AddWithValue("FromDate", FromDate)
                Using sqlAdapter As New SqlCeDataAdapter(sqlCommand)
                    sqlAdapter.Fill(dtPurchase)
                End Using
            End Using
        End Using
        ' Earlier purchase window ends just before FromDate plus 90 days; an empty window gives a
        ' DBNull sum, which becomes zero.
        PreviousPurchaseValue = IIf(IsDBNull(dtPurchase.Compute("SUM(TotalAmount)", "PurchaseDate < #" & FormatDateForQuery(FromDate.AddDays(90)) & "#")), "0", dtPurchase.Compute("SUM(TotalAmount)", "PurchaseDate < #" & FormatDateForQuery(FromDate.AddDays(90)) & "#"))
        PreviousPurchaseCount = IIf(IsDBNull(dtPurchase.Compute("Count(TotalAmount)", "PurchaseDate < #" & FormatDateForQuery(FromDate.AddDays(90)) & "#")), "0", dtPurchase.Compute("Count(TotalAmount)", "PurchaseDate < #" & FormatDateForQuery(FromDate.AddDays(90)) & "#"))

        Dim DayCounter As Integer = 0
        ' The purchase day walk starts at the same midnight boundary as the sales walk, so X
        ' positions line up across charts.
        Dim iDate As Date = FromDate.AddDays(90).Date
        Dim DayPurchaseValue As Decimal = 0
        Dim DayPurchaseCount As Integer = 0
        While DayCounter <> 90
            DayPurchaseCount = IIf(IsDBNull(dtPurchase.Compute("Count(TotalAmount)", "PurchaseDate = #" & FormatDateForQuery(iDate) & "#")), "0", dtPurchase.Compute("Count(TotalAmount)", "PurchaseDate = #" & FormatDateForQuery(iDate) & "#"))
            DayPurchaseValue = IIf(IsDBNull(dtPurchase.Compute("SUM(TotalAmount)", "PurchaseDate = #" & FormatDateForQuery(iDate) & "#")), "0", dtPurchase.Compute("SUM(TotalAmount)", "PurchaseDate = #" & FormatDateForQuery(iDate) & "#"))
            dtPurchaseData.Rows.Add(DayCounter + 1, DayPurchaseCount, DayPurchaseValue)
            TotalPurchaseCount += DayPurchaseCount
            TotalPurchaseValue += DayPurchaseValue
            DayCounter = DayCounter + 1
            iDate = iDate.AddDays(1)
        End While
    End Sub
    ''' <summary>
    ''' Same flow again for ExpenseRegister, except the amount column is Amount, so the Compute
    ''' expressions aggregate Amount.
    ''' </summary>
    Private Sub GetExpenseData()
        Dim dtExpense As New DataTable
        Using sqlConnection As New SqlCeConnection(sqlConnectionString)
            Dim strSelect As String = "SELECT TranDate, Amount from ExpenseRegister where TranDate >= @FromDate and Deleted = 0"
            Using sqlCommand As New SqlCeCommand(strSelect, sqlConnection)
                sqlCommand.Parameters.AddWithValue("FromDate", FromDate)
                Using sqlAdapter As New SqlCeDataAdapter(sqlCommand)
                    sqlAdapter.Fill(dtExpense)
                End Using
            End Using
        End Using
        ' Previous-window expense sum; an empty range yields DBNull, which becomes zero.
        PreviousExpenseValue = IIf(IsDBNull(dtExpense.Compute("SUM(Amount)", "TranDate < #" & FormatDateForQuery(FromDate.AddDays(90)) & "#")), "0", dtExpense.Compute("SUM(Amount)", "TranDate < #" & FormatDateForQuery(FromDate.AddDays(90)) & "#"))
        PreviousExpenseCount = IIf(IsDBNull(dtExpense.Compute("Count(Amount)", "TranDate < #" & FormatDateForQuery(FromDate.AddDays(90)) & "#")), "0", dtExpense.Compute("Count(Amount)", "TranDate < #" & FormatDateForQuery(FromDate.AddDays(90)) & "#"))

        Dim DayCounter As Integer = 0
        Dim iDate As Date = FromDate.AddDays(90).Date
        Dim DayExpenseValue As Decimal = 0
        Dim DayExpenseCount As Integer = 0
        While DayCounter <> 90
            DayExpenseCount = IIf(IsDBNull(dtExpense.Compute("Count(Amount)", "TranDate = #" & FormatDateForQuery(iDate) & "#")), "0", dtExpense.Compute("Count(Amount)", "TranDate = #" & FormatDateForQuery(iDate) & "#"))
            DayExpenseValue = IIf(IsDBNull(dtExpense.Compute("SUM(Amount)", "TranDate = #" & FormatDateForQuery(iDate) & "#")), "0", dtExpense.Compute("SUM(Amount)", "TranDate = #" & FormatDateForQuery(iDate) & "#"))
            dtExpenseData.Rows.Add(DayCounter + 1, DayExpenseCount, DayExpenseValue)
            TotalExpenseCount += DayExpenseCount
            TotalExpenseValue += DayExpenseValue
            DayCounter = DayCounter + 1
            iDate = iDate.AddDays(1)
        End While
    End Sub
    ''' <summary>
    ''' Must run after GetSaleData has filled dtInvoiceData and the sale totals; the two other Show
    ''' methods mirror it for purchases and expenses.
    ''' </summary>
    Private Sub ShowSaleChart()
        For Each row As DataRow In dtInvoiceData.Rows
            ' Points are added each time the method runs, so the chart shows one point per table
            ' row.
            SalesChart.Series(0).Points.AddXY(row("DayCount"), {row("TotalAmount").ToString})
            ' The chart replaces the #VALY keyword with each point's Y value when showing the
            ' tooltip; assigning it inside the loop sets the same text each time.
            SalesChart.Series(0).ToolTip = String.Format("Total Sale : {0} #VALY", sysCurrencySymbol)
        Next
        Dim SalesArea As ChartArea = SalesChart.ChartAreas(0)
        ' The fixed 0–90 range with a step of 15 fits the 90 daily points; hiding end labels drops
        ' the labels at the two axis ends.
        SalesArea.AxisX.Minimum = 0
        SalesArea.AxisX.Maximum = 90
        SalesArea.AxisX.Interval = 15
        SalesArea.AxisX.LabelStyle.IsEndLabelVisible = False
        SalesArea.AxisY.Title = "Amount"
        SalesChart.ChartAreas(0).AxisX.MajorGrid.Enabled = False
        SalesChart.ChartAreas(0).AxisY.MajorGrid.Enabled = False
        SalesChart.ChartAreas(0).AxisX.MinorGrid.Enabled = False
        SalesChart.ChartAreas(0).AxisY.MinorGrid.Enabled = False
        SalesChart.ChartAreas(0).AxisX.MajorTickMark.Enabled = False
        SalesChart.ChartAreas(0).AxisY.MajorTickMark.Enabled = False
        SalesChart.ChartAreas(0).AxisX.MinorTickMark.Enabled = False
        SalesChart.ChartAreas(0).AxisY.MinorTickMark.Enabled = False
        ' Integer total assigned to Text through implicit conversion.
        InvoiceCountValue.Text = TotalInvoiceCount
        InvoiceValue.Text = sysCurrencySymbol & " " & TotalInvoiceValue.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
        Dim AvgCount As Decimal = 0
        If TotalInvoiceCount > 0 Then
            ' The integer division yields a Double, which is converted to Decimal and rounded to 2
            ' places; for example, 45 invoices gives 0.5.
            AvgInvoiceCountValue.Text = Math.Round(CDec(TotalInvoiceCount / 90), 2)
            AvgCount = Math.Round(CDec(TotalInvoiceCount / 90), 2)
        Else
            AvgInvoiceCountValue.Text = "0"
        End If
        Dim AvgValue As Decimal = 0
        If TotalInvoiceValue > 0 Then
            ' The label shows the unrounded daily average formatted N2 in en-IN grouping, while
            ' AvgValue holds the 2-place rounded figure used for the change comparison.
            AvgInvoiceValue.Text = sysCurrencySymbol & " " & (TotalInvoiceValue / 90).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
            AvgValue = Math.Round(TotalInvoiceValue / 90, 2)
        Else
            AvgInvoiceValue.Text = sysCurrencySymbol & " " & "0.00"
        End If
        ' Raw totals are compared with RoundDigits 0, so the count difference shows as a whole
        ' number.
        InvoiceCountChange.Text = FormatPercentChange(PreviousSaleCount, TotalInvoiceCount, 0)
        InvoiceCountChange.ForeColor = GetChangeColor(InvoiceCountChange.Text, "SALE")
        ' Per-day figures on both sides are rounded to 2 places before comparing. For example,
        ' previous 30 and current 45 give 0.33 against 0.5, shown as +0.17 (+51.52%).
        Dim PerDayPreviousSaleCount As Decimal = Math.Round(PreviousSaleCount / 90, 2)
        AvgInvoiceCountChange.Text = FormatPercentChange(PerDayPreviousSaleCount, AvgCount, 2)
        AvgInvoiceCountChange.ForeColor = GetChangeColor(AvgInvoiceCountChange.Text, "SALE")
        InvoiceValueChange.Text = FormatPercentChange(PreviousSaleValue, TotalInvoiceValue, 2)
        InvoiceValueChange.ForeColor = GetChangeColor(InvoiceValueChange.Text, "SALE")
        Dim PerDayPreviousSaleValue As Decimal = Math.Round(PreviousSaleValue / 90, 2)
        AvgInvoiceValueChange.Text = FormatPercentChange(PerDayPreviousSaleValue, AvgValue, 2)
        AvgInvoiceValueChange.ForeColor = GetChangeColor(AvgInvoiceValueChange.Text, "SALE")
    End Sub
    ''' <summary>
    ''' Builds "sign difference (sign percent%)" text. Previous 40 and current 50 with RoundDigits 0
    ''' give +10 (+25.00%). Numbers use the current culture's format, and the percent is always
    ''' rounded to 2 places whatever RoundDigits is.
    ''' </summary>
    Public Function FormatPercentChange(ByVal PreviousValue As Decimal, ByVal CurrentValue As Decimal, ByVal RoundDigits As Integer) As String
        Dim ChangeText As String = String.Empty
        If CurrentValue > PreviousValue Then
            ' A zero previous value would divide by zero, so an increase from zero shows the
            ' current value as both the difference and the percent; for example, 0 to 7 gives +7
            ' (+7%).
            If PreviousValue > 0 Then
                Dim Increased As Decimal = CurrentValue - PreviousValue
                Dim IncreasedPercentage As Decimal = Increased / PreviousValue
                IncreasedPercentage = Math.Round(IncreasedPercentage * 100, 2)
                ChangeText = "+" & Math.Round(Increased, RoundDigits) & " (+" & IncreasedPercentage & "%)"
            Else
                ChangeText = "+" & CurrentValue & " (+" & CurrentValue & "%)"
            End If
        End If
        ' Reached only when current is below previous; with the non-negative totals loaded here,
        ' previous is then above zero, so the division is defined.
        If CurrentValue < PreviousValue Then
            Dim Decreased As Decimal = PreviousValue - CurrentValue
            Dim DecreasedPercentage As Decimal = Decreased / PreviousValue
            DecreasedPercentage = Math.Round(DecreasedPercentage * 100, 2)
            ChangeText = "-" & Math.Round(Decreased, RoundDigits) & " (-" & DecreasedPercentage & "%)"
        End If
        ' Equal values give text with neither sign, which GetChangeColor maps to DarkGray.
        If CurrentValue = PreviousValue Then
            ChangeText = "0 (0.00%)"
        End If
        Return ChangeText
    End Function
    ''' <summary>
    ''' Color depends only on the sign characters in the text. For sales, a rise is green and a fall
    ''' is red; for purchases and expenses it is the reverse.
    ''' </summary>
    Public Function GetChangeColor(ByVal ChangeText As String, ByVal ChangeFor As String) As Color
        ' The "+" check comes first, so text containing both signs is treated as a rise.
        If ChangeText.Contains("+") Then
            Select Case ChangeFor
                Case "SALE"
                    Return Color.Green
                Case "PURCHASE"
                    Return Color.Red
                Case "EXPENSE"
                    Return Color.Red
            End Select
        End If
        If ChangeText.Contains("-") Then
            Select Case ChangeFor
                Case "SALE"
                    Return Color.Red
                Case "PURCHASE"
                    Return Color.Green
                Case "EXPENSE"
                    Return Color.Green
            End Select
        End If
        ' Reached for unchanged values and for any ChangeFor other than the three known keys.
        Return Color.DarkGray
    End Function
    ''' <summary>
    ''' Same layout and calculations as ShowSaleChart, fed from dtPurchaseData and the purchase
    ''' fields, with colors chosen under the "PURCHASE" key.
    ''' </summary>
    Private Sub ShowPurchaseChart()
        For Each row As DataRow In dtPurchaseData.Rows
            PurchaseChart.Series(0).Points.AddXY(row("DayCount"), {row("TotalAmount").ToString})
            PurchaseChart.Series(0).ToolTip = String.Format("Total Purchase : {0} #VALY", sysCurrencySymbol)
        Next
        Dim SalesArea As ChartArea = PurchaseChart.ChartAreas(0)
        SalesArea.AxisX.Minimum = 0
        SalesArea.AxisX.Maximum = 90
        SalesArea.AxisX.Interval = 15
        SalesArea.AxisX.LabelStyle.IsEndLabelVisible = False
        SalesArea.AxisY.Title = "Amount"
        PurchaseChart.ChartAreas(0).AxisX.MajorGrid.Enabled = False
        PurchaseChart.ChartAreas(0).AxisY.MajorGrid.Enabled = False
        PurchaseChart.ChartAreas(0).AxisX.MinorGrid.Enabled = False
        PurchaseChart.ChartAreas(0).AxisY.MinorGrid.Enabled = False
        PurchaseChart.ChartAreas(0).AxisX.MajorTickMark.Enabled = False
        PurchaseChart.ChartAreas(0).AxisY.MajorTickMark.Enabled = False
        PurchaseChart.ChartAreas(0).AxisX.MinorTickMark.Enabled = False
        PurchaseChart.ChartAreas(0).AxisY.MinorTickMark.Enabled = False
        PurchaseCount.Text = TotalPurchaseCount
        PurchaseValue.Text = sysCurrencySymbol & " " & TotalPurchaseValue.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
        Dim AvgCount As Decimal = 0
        If TotalPurchaseCount > 0 Then
            AvgPurchaseCount.Text = Math.Round(CDec(TotalPurchaseCount / 90), 2)
            AvgCount = Math.Round(CDec(TotalPurchaseCount / 90), 2)
        Else
            AvgPurchaseCount.Text = "0"
        End If
        Dim AvgValue As Decimal = 0
        If TotalPurchaseValue > 0 Then
            AvgPurchaseValue.Text = sysCurrencySymbol & " " & (TotalPurchaseValue / 90).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
            AvgValue = Math.Round(TotalPurchaseValue / 90, 2)
        Else
            AvgPurchaseValue.Text = sysCurrencySymbol & " " & "0.00"
        End If
        ' Count change uses the whole previous-window count against the recent-window count, 90
        ' days each.
        PurchaseCountChange.Text = FormatPercentChange(PreviousPurchaseCount, TotalPurchaseCount, 0)
        PurchaseCountChange.ForeColor = GetChangeColor(PurchaseCountChange.Text, "PURCHASE")
        Dim PerDayPreviousPurchaseCount As Decimal = Math.Round(PreviousPurchaseCount / 90, 2)
        AvgPurchaseCountChange.Text = FormatPercentChange(PerDayPreviousPurchaseCount, AvgCount, 2)
        AvgPurchaseCountChange.ForeColor = GetChangeColor(AvgPurchaseCountChange.Text, "PURCHASE")
        PurchaseValueChange.Text = FormatPercentChange(PreviousPurchaseValue, TotalPurchaseValue, 2)
        PurchaseValueChange.ForeColor = GetChangeColor(PurchaseValueChange.Text, "PURCHASE")
        Dim PerDayPreviousPurchaseValue As Decimal = Math.Round(PreviousPurchaseValue / 90, 2)
        AvgPurchaseValueChange.Text = FormatPercentChange(PerDayPreviousPurchaseValue, AvgValue, 2)
        AvgPurchaseValueChange.ForeColor = GetChangeColor(AvgPurchaseValueChange.Text, "PURCHASE")
    End Sub
    ''' <summary>
    ''' Same layout and calculations again for expenses, colored under the "EXPENSE" key.
    ''' </summary>
    Private Sub ShowExpenseChart()
        For Each row As DataRow In dtExpenseData.Rows
            ExpenseChart.Series(0).Points.AddXY(row("DayCount"), {row("TotalAmount").ToString})
            ExpenseChart.Series(0).ToolTip = String.Format("Total Expense : {0} #VALY", sysCurrencySymbol)
        Next
        Dim SalesArea As ChartArea = ExpenseChart.ChartAreas(0)
        SalesArea.AxisX.Minimum = 0
        SalesArea.AxisX.Maximum = 90
        SalesArea.AxisX.Interval = 15
        SalesArea.AxisX.LabelStyle.IsEndLabelVisible = False
        SalesArea.AxisY.Title = "Amount"
        ExpenseChart.ChartAreas(0).AxisX.MajorGrid.Enabled = False
        ExpenseChart.ChartAreas(0).AxisY.MajorGrid.Enabled = False
        ExpenseChart.ChartAreas(0).AxisX.MinorGrid.Enabled = False
        ExpenseChart.ChartAreas(0).AxisY.MinorGrid.Enabled = False
        ExpenseChart.ChartAreas(0).AxisX.MajorTickMark.Enabled = False
        ExpenseChart.ChartAreas(0).AxisY.MajorTickMark.Enabled = False
        ExpenseChart.ChartAreas(0).AxisX.MinorTickMark.Enabled = False
        ExpenseChart.ChartAreas(0).AxisY.MinorTickMark.Enabled = False
        ExpenseCount.Text = TotalExpenseCount
        ExpenseValue.Text = sysCurrencySymbol & " " & TotalExpenseValue.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
        Dim AvgCount As Decimal = 0
        If TotalExpenseCount > 0 Then
            AvgExpenseCount.Text = Math.Round(CDec(TotalExpenseCount / 90), 2)
            AvgCount = Math.Round(CDec(TotalExpenseCount / 90), 2)
        Else
            AvgExpenseCount.Text = "0"
        End If
        Dim AvgValue As Decimal = 0
        If TotalExpenseValue > 0 Then
            AvgExpenseValue.Text = sysCurrencySymbol & " " & (TotalExpenseValue / 90).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
            AvgValue = Math.Round(TotalExpenseValue / 90, 2)
        Else
            AvgExpenseValue.Text = sysCurrencySymbol & " " & "0.00"
        End If
        ' Expense rises are colored red and falls green through the "EXPENSE" key.
        ExpenseCountChange.Text = FormatPercentChange(PreviousExpenseCount, TotalExpenseCount, 0)
        ExpenseCountChange.ForeColor = GetChangeColor(ExpenseCountChange.Text, "EXPENSE")
        Dim PerDayPreviousExpenseCount As Decimal = Math.Round(PreviousExpenseCount / 90, 2)
        AvgExpenseCountChange.Text = FormatPercentChange(PerDayPreviousExpenseCount, AvgCount, 2)
        AvgExpenseCountChange.ForeColor = GetChangeColor(AvgExpenseCountChange.Text, "EXPENSE")
        ExpenseValueChange.Text = FormatPercentChange(PreviousExpenseValue, TotalExpenseValue, 2)
        ExpenseValueChange.ForeColor = GetChangeColor(ExpenseValueChange.Text, "EXPENSE")
        Dim PerDayPreviousSaleValue As Decimal = Math.Round(PreviousExpenseValue / 90, 2)
        AvgExpenseValueChange.Text = FormatPercentChange(PerDayPreviousSaleValue, AvgValue, 2)
        AvgExpenseValueChange.ForeColor = GetChangeColor(AvgExpenseValueChange.Text, "EXPENSE")
    End Sub
    ''' <summary>
    ''' Escape goes through the normal close path, so the FormClosing deferral still applies.
    ''' </summary>
    Private Sub frmanalysisbusinesstrend_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            e.Handled = True
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' While the worker runs, the close is cancelled and the form disabled. DoWork does not check
    ''' CancellationPending, so all three loaders finish before the completion handler sees
    ''' IsCancelled and calls Close again.
    ''' </summary>
    Private Sub frmanalysisbusinesstrend_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If DataWorker.IsBusy Then
            IsCancelled = True
            If DataWorker.IsBusy Then
                DataWorker.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' Produces a zero-padded MM/dd/yyyy string for the #...# literals in DataTable filters; month
    ''' 3, day 5 gives 03/05/ followed by the four-digit year.
    ''' </summary>
    Public Function FormatDateForQuery(ByVal inputdate As Date) As String
        Dim outdate As String = String.Empty
        ' Padding months below 10 keeps the month field two digits wide; the day is padded the
        ' same way below.
        If inputdate.Month < 10 Then
            outdate = "0" & inputdate.Month
        Else
            outdate = inputdate.Month
        End If
        If inputdate.Day < 10 Then
            outdate = outdate & "/" & "0" & inputdate.Day & "/" & inputdate.Year
        Else
            outdate = outdate & "/" & inputdate.Day & "/" & inputdate.Year
        End If
        Return outdate
    End Function
End Class
