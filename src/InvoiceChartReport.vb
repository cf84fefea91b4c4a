' Builds a pie chart of paid, due and overdue invoice amounts and supplies period totals read from
' a SQL Server Compact database. Each query opens its own connection from the module-level
' connection string and reads only rows with Deleted = 0 in a window that ends today. The invoice,
' sales, purchase and direct-expense queries start that window _defaultDayOffset days back, while
' the indirect-expense and payment-mode queries always go back 30 days. BuildInvoiceChart gets its
' figures from GetInvoiceTotals, and GetSummaryTotals merges four scalar-sum queries into one
' dictionary. No method needs another to have run first.
Imports System.Data.SqlServerCe
Imports DevExpress.Utils
Imports DevExpress.XtraCharts

Module InvoiceChartReport

    Dim connection As New SqlCeConnection(BillingData.GetConnectionString())
    ''' <summary>
    ''' Read once, when the module is first used; every query method builds a fresh SqlCeConnection
    ''' from this string.
    ''' </summary>
    Dim connectionString As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Days added to today to get the start of the query window, so a negative value reaches back
    ''' in time. With -30 the window runs from today minus 30 days up to today.
    ''' </summary>
    Friend _defaultDayOffset As Integer = -30

    ''' <summary>
    ''' Replaces whatever the panel shows with one docked chart control; the pie gets exactly three
    ''' slices, Paid, Due and Overdue, in that order.
    ''' </summary>
    Public Sub BuildInvoiceChart(targetPanel As Panel)
        ' Any exception is reported in a message box. If it happens before Controls.Clear, the panel keeps
        ' whatever it showed before.
        Try
            Dim chart As New ChartControl
            chart.BackColor = Color.FromArgb(240, 243, 244)
            Dim invoiceSeries As New Series("Invoice", ViewType.Pie)
            Dim totals = GetInvoiceTotals()
            ' The totals are stored as Double, converted to Decimal here and back to Double for
            ' the series points. Because GetInvoiceTotals fills in every key before reading rows,
            ' these lookups succeed even when no invoices fall in the window.
            Dim totalAmount As Decimal = CDec(totals("TotalInvoicesAmount"))
            Dim paidAmount As Decimal = CDec(totals("PaidInvoicesAmount"))
            Dim dueAmount As Decimal = CDec(totals("DueInvoicesAmount"))
            Dim overdueAmount As Decimal = CDec(totals("OverdueInvoicesAmount"))
            invoiceSeries.Points.Add(New SeriesPoint("Paid", Convert.ToDouble(paidAmount)))
            invoiceSeries.Points.Add(New SeriesPoint("Due", Convert.ToDouble(dueAmount)))
            invoiceSeries.Points.Add(New SeriesPoint("Overdue", Convert.ToDouble(overdueAmount)))
            chart.Series.Add(invoiceSeries)
            ' Puts the slice name on one line and the value with two decimals on the next, so a
            ' Paid value of 1234.5 reads "Paid:" over " 1,234.50", with separators taken from the
            ' current culture.
            invoiceSeries.Label.TextPattern = "{A}:" & Environment.NewLine & " {V:n2}"
            invoiceSeries.Label.Font = New Font("Segoe UI", 8, FontStyle.Regular)
            ' Sorting by argument draws the slices alphabetically, as Due, Overdue, Paid, not in
            ' the order they were added.
            invoiceSeries.SeriesPointsSorting = SortingMode.Ascending
            invoiceSeries.SeriesPointsSortingKey = SeriesPointKey.Argument
            invoiceSeries.LabelsVisibility = DefaultBoolean.True
            Dim view As PieSeriesView = CType(invoiceSeries.View, PieSeriesView)
            ' The fly-in animation set below plays when chart.Animate is called after the chart is
            ' placed on the panel.
            chart.AnimationStartMode = ChartAnimationMode.OnDataChanged
            If view IsNot Nothing Then
                Dim animation As PieFlyInAnimation = New PieFlyInAnimation
                animation.PointOrder = PointAnimationOrder.Straight
                animation.Enabled = True
                view.Animation = animation
            End If
            Dim pieLabel As PieSeriesLabel = CType(invoiceSeries.Label, PieSeriesLabel)
            pieLabel.Position = PieSeriesLabelPosition.TwoColumns
            Dim overlapLabel As PieSeriesLabel = CType(invoiceSeries.Label, PieSeriesLabel)
            overlapLabel.ResolveOverlappingMode = ResolveOverlappingMode.Default
            Dim indentLabel As PieSeriesLabel = CType(invoiceSeries.Label, PieSeriesLabel)
            indentLabel.ResolveOverlappingMinIndent = 5
            Dim explodedView As PieSeriesView = CType(invoiceSeries.View, PieSeriesView)
            ' Points(0) is the Paid point, the first one added. ExplodeMode All, set further down,
            ' moves every slice out by the 5 percent distance.
            explodedView.ExplodedPoints.Add(invoiceSeries.Points(0))
            Dim distanceView As PieSeriesView = CType(invoiceSeries.View, PieSeriesView)
            distanceView.ExplodedDistancePercentage = 5
            Dim modeView As PieSeriesView = CType(invoiceSeries.View, PieSeriesView)
            modeView.ExplodeMode = PieExplodeMode.All
            Dim sweepView As PieSeriesView = CType(invoiceSeries.View, PieSeriesView)
            sweepView.SweepDirection = PieSweepDirection.Clockwise
            Dim diagram = CType(chart.Diagram, SimpleDiagram)
            ' One pie per row in the simple diagram.
            diagram.Dimension = 1
            Dim title As New ChartTitle
            title.Text = "Invoice Chart"
            title.Visibility = DefaultBoolean.False
            chart.Titles.Add(title)
            chart.Legend.Visibility = DefaultBoolean.False
            chart.Legend.Font = New Font("Segoe UI", 8, FontStyle.Regular)
            chart.Dock = DockStyle.Fill
            ' Clearing happens only after the whole chart is configured, so a failure in any
            ' earlier step leaves the old content in place.
            targetPanel.Controls.Clear()
            targetPanel.Controls.Add(chart)
            chart.Animate()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Invoice Chart", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Counts invoices and sums their amounts from TranDate at the window start through today, both
    ''' ends included, and splits them into paid, overdue and due groups. The returned dictionary
    ''' always holds all eight keys, zero when nothing matches.
    ''' </summary>
    Public Function GetInvoiceTotals() As Dictionary(Of String, Double)
        Dim initial = New Dictionary(Of String, Double) From {
            {"TotalInvoices", 0}
        }
        initial.Add("TotalInvoicesAmount", 0)
        initial.Add("DueInvoices", 0)
        initial.Add("DueInvoicesAmount", 0)
        initial.Add("PaidInvoices", 0)
        initial.Add("PaidInvoicesAmount", 0)
        initial.Add("OverdueInvoices", 0)
        initial.Add("OverdueInvoicesAmount", 0)
        Dim totals = initial
        Dim sql = "SELECT Id, TranDate, TotalAmount, Status, DueDate FROM SaleInvoices WHERE Deleted = 0 AND TranDate >= @FromDate AND TranDate <= @ToDate"
        Dim table As New DataTable
        Dim cn As New SqlCeConnection(connectionString)
        Try
            Using cmd = New SqlCeCommand(sql, cn)
                cmd.Parameters.AddWithValue("FromDate", Now.Date.AddDays(_defaultDayOffset))
                cmd.Parameters.AddWithValue("ToDate", Now.Date)
                Using da = New SqlCeDataAdapter(cmd)
                    ' Fill opens the closed connection itself and closes it again, so no explicit
                    ' Open is needed here.
                    da.Fill(table)
                End Using
            End Using
        Finally
            If cn IsNot Nothing Then
                cn.Dispose()
            End If
        End Try
        For Each row As DataRow In table.Rows
            Dim amount As Double
            ' A null amount counts as 0, but the invoice is still counted in TotalInvoices and in
            ' its group.
            If Not row.Item("TotalAmount") Is DBNull.Value Then
                amount = Convert.ToDouble(row.Item("TotalAmount"))
            Else
                amount = 0
            End If
            Dim status As String = String.Empty
            If row.Item("Status") IsNot DBNull.Value Then
                status = row.Item("Status").ToString()
            End If
            Dim dueDate As Date
            ' Without a due date, the transaction date is used as the due date.
            If row.Item("DueDate") Is DBNull.Value Then
                dueDate = Convert.ToDateTime(row.Item("TranDate"))
            Else
                dueDate = Convert.ToDateTime(row.Item("DueDate"))
            End If
            Dim today As Date = Now.Date
            totals("TotalInvoices") = totals("TotalInvoices") + 1
            totals("TotalInvoicesAmount") = totals("TotalInvoicesAmount") + amount
            ' Paid status, compared without regard to case, takes precedence over dates. An unpaid
            ' invoice whose due date is before today is overdue, and one due today or later is
            ' due. For example, a status "Open" with no DueDate and a TranDate five days ago
            ' counts as overdue. A null status becomes an empty string and is never paid.
            If status.Equals("Paid", StringComparison.OrdinalIgnoreCase) Then
                totals("PaidInvoices") = totals("PaidInvoices") + 1
                totals("PaidInvoicesAmount") = totals("PaidInvoicesAmount") + amount
            ElseIf dueDate < today Then
                totals("OverdueInvoices") = totals("OverdueInvoices") + 1
                totals("OverdueInvoicesAmount") = totals("OverdueInvoicesAmount") + amount
            Else
                totals("DueInvoices") = totals("DueInvoices") + 1
                totals("DueInvoicesAmount") = totals("DueInvoicesAmount") + amount
            End If
        Next
        Return totals
    End Function

    ''' <summary>
    ''' Keys are "purchase", "sale" and "expense". The expense figure is direct plus indirect
    ''' expenses, and each Decimal sum is widened to Double when stored.
    ''' </summary>
    Public Function GetSummaryTotals() As Dictionary(Of String, Double)
        Dim expenseTotal As Decimal
        Dim totals As New Dictionary(Of String, Double)
        totals.Add("purchase", 0)
        totals.Add("sale", 0)
        totals.Add("expense", 0)
        Dim saleTotal = GetSalesTotal()
        Dim purchaseTotal = GetPurchaseTotal()
        Dim directExpenseTotal = GetExpenseTotal()
        Dim indirectExpenseTotal = GetIndirectExpenseTotal()
        expenseTotal = directExpenseTotal
        expenseTotal += indirectExpenseTotal
        totals("purchase") = purchaseTotal
        totals("sale") = saleTotal
        totals("expense") = expenseTotal
        Return totals
    End Function

    Public Function GetSalesTotal() As Decimal
        Dim total As Decimal = 0
        ' The strict ">" excludes the window's first day, unlike GetInvoiceTotals, which uses
        ' ">=".
        Dim sql As String = "SELECT SUM(TotalAmount) AS TotalAmount FROM SaleInvoices WHERE Deleted = 0 AND TranDate > @FromDate AND TranDate <= @ToDate"
        Dim cn As New SqlCeConnection(connectionString)
        Try
            Using cmd = New SqlCeCommand(sql, cn)
                cmd.Parameters.AddWithValue("FromDate", Now.Date.AddDays(_defaultDayOffset))
                cmd.Parameters.AddWithValue("ToDate", Now.Date)
                cn.Open()
                Dim value = cmd.ExecuteScalar
                ' SUM over no matching rows yields DBNull, which leaves the total at 0.
                If value IsNot DBNull.Value Then
                    total = Convert.ToDecimal(value)
                End If
            End Using
        Finally
            If cn IsNot Nothing Then
                cn.Dispose()
            End If
        End Try
        Return total
    End Function

    Public Function GetPurchaseTotal() As Decimal
        Dim total As Decimal = 0
        ' Filters on PurchaseDate rather than TranDate, with the same exclusive start and
        ' inclusive end.
        Dim sql As String = "SELECT SUM(TotalAmount) AS TotalAmount FROM ProductPurchases WHERE Deleted = 0 AND PurchaseDate > @FromDate AND PurchaseDate <= @ToDate"
        Dim cn As New SqlCeConnection(connectionString)
        Try
            Using cmd = New SqlCeCommand(sql, cn)
                cmd.Parameters.AddWithValue("FromDate", Now.Date.AddDays(_defaultDayOffset))
                cmd.Parameters.AddWithValue("ToDate", Now.Date)
                cn.Open()
                Dim value = cmd.ExecuteScalar
                If value IsNot DBNull.Value Then
                    total = Convert.ToDecimal(value)
                End If
            End Using
        Finally
            If cn IsNot Nothing Then
                cn.Dispose()
            End If
        End Try
        Return total
    End Function

    Public Function GetExpenseTotal() As Decimal
        Dim total As Decimal = 0
        ' Sums the Amount column but aliases it TotalAmount; only the scalar value is read, so the
        ' alias has no effect here.
        Dim sql As String = "SELECT SUM(Amount) AS TotalAmount FROM ExpenseRegister WHERE Deleted = 0 AND TranDate > @FromDate AND TranDate <= @ToDate"
        Dim cn As New SqlCeConnection(connectionString)
        Try
            Using cmd = New SqlCeCommand(sql, cn)
                cmd.Parameters.AddWithValue("FromDate", Now.Date.AddDays(_defaultDayOffset))
                cmd.Parameters.AddWithValue("ToDate", Now.Date)
                cn.Open()
                Dim value = cmd.ExecuteScalar
                If value IsNot DBNull.Value Then
                    total = Convert.ToDecimal(value)
                End If
            End Using
        Finally
            If cn IsNot Nothing Then
                cn.Dispose()
            End If
        End Try
        Return total
    End Function

    Public Function GetIndirectExpenseTotal() As Decimal
        Dim total As Decimal = 0
        Dim sql As String = "SELECT SUM(TotalAmount) AS TotalAmount FROM IndirectExpenses WHERE Deleted = 0 AND TranDate > @FromDate AND TranDate <= @ToDate"
        Dim cn As New SqlCeConnection(connectionString)
        Try
            Using cmd = New SqlCeCommand(sql, cn)
                ' The start is fixed at 30 days back and does not follow _defaultDayOffset.
                cmd.Parameters.AddWithValue("FromDate", Now.Date.AddDays(-30))
                cmd.Parameters.AddWithValue("ToDate", Now.Date)
                cn.Open()
                Dim value = cmd.ExecuteScalar
                If value IsNot DBNull.Value Then
                    total = Convert.ToDecimal(value)
                End If
            End Using
        Finally
            If cn IsNot Nothing Then
                cn.Dispose()
            End If
        End Try
        Return total
    End Function

    ''' <summary>
    ''' Returns one entry per payment mode for sale and client payments in the last 30 days,
    ''' excluding the first day. Rows with a ReturnTranId are left out.
    ''' </summary>
    Public Function GetPaymentModeTotals() As Dictionary(Of String, Double)
        Dim modeTotals As New Dictionary(Of String, Double)
        Dim sql As String = "SELECT PaymentMode, SUM(Amount) AS TotalAmount FROM PaymentRegister WHERE (AccountType = 'SALE' OR AccountType = 'CLIENT') AND Deleted = 0 AND TranDate > @FromDate AND TranDate <= @ToDate AND ReturnTranId IS NULL GROUP BY PaymentMode"
        Dim cn As New SqlCeConnection(connectionString)
        Dim reader As SqlCeDataReader
        Dim paymentMode As String
        Dim amount As Double
        Try
            Using cmd = New SqlCeCommand(sql, cn)
                With cmd
                    .Parameters.AddWithValue("FromDate", Now.Date.AddDays(-30))
                    .Parameters.AddWithValue("ToDate", Now.Date)
                End With
                cn.Open()
                reader = cmd.ExecuteReader
                Using reader
                    Do While reader.Read
                        ' A null payment mode reads as an empty string through DBNull.ToString, so
                        ' it becomes the "" key.
                        paymentMode = reader("PaymentMode").ToString
                        amount = If(IsDBNull(reader("TotalAmount")), 0, Convert.ToDouble(reader("TotalAmount")))
                        ' GROUP BY gives one row per mode, and if a key repeats the first amount
                        ' read is kept.
                        If Not modeTotals.ContainsKey(paymentMode) Then
                            modeTotals.Add(paymentMode, amount)
                        End If
                    Loop
                End Using
            End Using
        Finally
            If cn IsNot Nothing Then
                cn.Dispose()
            End If
        End Try
        Return modeTotals
    End Function
End Module
