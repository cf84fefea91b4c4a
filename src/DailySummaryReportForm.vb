' Builds a one-day summary for the date chosen on the form: purchase, expense, received and
' sale-return totals, invoice counts, net sales, and four charts by hour, client and item.
' LoadReport zeroes the totals and copies the picked date into reportDate, then starts
' ReportWorker. DoWork runs each SQL Server Compact query on its own connection and fills the
' total fields and the three in-memory tables. RunWorkerCompleted runs back on the UI thread,
' writes the labels and calls the chart fillers, which read only those fields and tables.
' CreateTables must run once before the first load. A close requested during a load is held back
' through closeRequested until the worker finishes.
Imports System.ComponentModel
Imports System.Data.SqlServerCe
Imports System.Globalization

Public Class DailySummaryReportForm
    Dim connectionString As String = BillingData.GetConnectionString()
    Dim connection As New System.Data.SqlServerCe.SqlCeConnection(connectionString)
    ''' <summary>
    ''' Symbol of the en-IN culture, followed by a space, starts every amount label and tooltip on
    ''' the form.
    ''' </summary>
    Dim currencySymbol As String = System.Globalization.CultureInfo.CreateSpecificCulture("en-IN").NumberFormat.CurrencySymbol
    ''' <summary>
    ''' One row per clock hour 0 to 23, rebuilt by DoWork and read by both hourly charts.
    ''' </summary>
    Dim hourlyTable As New DataTable
    ''' <summary>
    ''' One row per distinct client name, holding that client's summed invoice totals for the day.
    ''' </summary>
    Dim clientsTable As New DataTable
    ''' <summary>
    ''' One row per distinct ItemId, holding quantity sold minus quantity returned for the day.
    ''' </summary>
    Dim itemsTable As New DataTable
    ''' <summary>
    ''' Set on the UI thread before the worker starts, so DoWork never touches the date picker;
    ''' every query compares only the day part through DATEDIFF(day, ...).
    ''' </summary>
    Dim reportDate As New DateTime
    ''' <summary>
    ''' Set when the user closes the form while a load is running, so RunWorkerCompleted closes the
    ''' form instead of drawing results.
    ''' </summary>
    Dim closeRequested As Boolean = False
    ''' <summary>
    ''' These totals are written by DoWork and read by RunWorkerCompleted, and LoadReport zeroes
    ''' them before each run.
    ''' </summary>
    Dim saleReturnCount As Integer = 0
    Dim saleReturnAmount As Decimal = 0
    Dim purchaseAmount As Decimal = 0
    Dim expenseAmount As Decimal = 0
    Dim receivedAmount As Decimal = 0
    Dim invoiceCount As Integer = 0
    Dim unpaidInvoiceCount As Integer = 0
    Dim invoiceAmount As Decimal = 0.0
    Dim statusText As String = String.Empty

    Private Sub DailySummaryReportForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        ' The check runs before any table or query work, so a user without View rights never
        ' starts the worker.
        If UserRights.IsAllowed("daily_summary_report", "View") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.Close()
            Exit Sub
        End If
        ' Today is set before the first LoadReport, so the opening report covers the current day.
        ReportDatePicker.Value = Now.Date

        ' Adding the columns a second time would throw on duplicate names, so this runs only from
        ' Load and not from each search.
        CreateTables()
        LoadReport()
    End Sub

    Private Sub CreateTables()
        ' HourCount holds 0 to 23 and serves as both the chart X value and the index of the chart
        ' point.
        hourlyTable.Columns.Add("HourCount", GetType(Integer))
        hourlyTable.Columns.Add("InvoiceCount", GetType(Integer))
        ' Total is an Integer column, so hourly sums are held as whole numbers; a decimal total
        ' such as 1250.75 is stored as 1251.
        hourlyTable.Columns.Add("Total", GetType(Integer))

        clientsTable.Columns.Add("Client", GetType(String))
        clientsTable.Columns.Add("Amount", GetType(Decimal))

        itemsTable.Columns.Add("ItemId", GetType(String))
        itemsTable.Columns.Add("ItemName", GetType(String))
        itemsTable.Columns.Add("Qty", GetType(Decimal))
    End Sub

    Private Sub LoadReport()
        ' RunWorkerAsync throws when the worker is already running, so a second request is turned
        ' away with a message instead.
        If ReportWorker.IsBusy <> True Then
            LoadingImage.Visible = True
            ' The reset is needed because DoWork leaves a total unchanged when its SUM comes back
            ' NULL, which would otherwise carry over the last date's figure.
            saleReturnCount = 0
            saleReturnAmount = 0.0
            purchaseAmount = 0.0
            expenseAmount = 0.0
            receivedAmount = 0.0
            invoiceCount = 0
            unpaidInvoiceCount = 0
            invoiceAmount = 0.0
            ' Only the date part is kept, so the worker always reports a whole calendar day.
            reportDate = ReportDatePicker.Value.Date
            ' Start the asynchronous operation.
            ReportWorker.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    ''' <summary>
    ''' Runs on the background thread. It reads only connectionString and reportDate, writes the
    ''' total fields and the three tables, and touches no control. Queries run in sequence, each on
    ''' a new connection.
    ''' </summary>
    Private Sub ReportWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles ReportWorker.DoWork
        Dim sql As String = String.Empty
        ' Net purchases are built in two steps: this sum of the day's purchases, then purchase
        ' returns subtracted below.
        sql = "Select Sum(TotalAmount) As Expr1 from ProductPurchases WHERE DATEDIFF(day, PurchaseDate, @TodayDate)= 0 And Deleted = 0"
        Using con1 As New SqlCeConnection(connectionString), cmd As New SqlCeCommand(sql, con1)
            cmd.Parameters.AddWithValue("TodayDate", reportDate)
            con1.Open()
            Using dr As SqlCeDataReader = cmd.ExecuteReader
                If dr.Read = True Then
                    ' SUM over no matching rows yields one row holding NULL, and in that case the
                    ' field keeps the zero set by LoadReport.
                    If dr.Item("Expr1") Is DBNull.Value Then
                    Else
                        purchaseAmount = Val(dr.Item("Expr1"))
                    End If
                Else
                    purchaseAmount = 0.0
                    dr.Close()
                End If
            End Using
        End Using

        sql = "Select Sum(TotalAmount) As Expr1 from ProductPurchaseReturns WHERE DATEDIFF(day, ReturnDate, @TodayDate)= 0 And Deleted = 0"
        Using con2 As New SqlCeConnection(connectionString), cmd2 As New SqlCeCommand(sql, con2)
            cmd2.Parameters.AddWithValue("TodayDate", reportDate)
            con2.Open()
            Using dr As SqlCeDataReader = cmd2.ExecuteReader
                If dr.Read = True Then
                    If dr.Item("Expr1") Is DBNull.Value Then
                    Else
                        ' Returns are subtracted from the purchase total found above, so this must
                        ' run after it; for example 10000 purchased and 1500 returned shows 8500.
                        purchaseAmount = purchaseAmount - (Val(dr.Item("Expr1")))
                    End If
                Else
                    dr.Close()
                End If
            End Using
        End Using

        ' Expenses add two tables: ExpenseRegister here and IndirectExpenses in the next query.
        sql = "Select Sum(Amount) As Expr1 from ExpenseRegister WHERE DATEDIFF(day, TranDate, @TodayDate)= 0 And Deleted = 0"
        Using con3 As New SqlCeConnection(connectionString), cmd3 As New SqlCeCommand(sql, con3)
            cmd3.Parameters.AddWithValue("TodayDate", reportDate)
            con3.Open()
            Using dr As SqlCeDataReader = cmd3.ExecuteReader
                If dr.Read = True Then
                    If dr.Item("Expr1") Is DBNull.Value Then
                    Else
                        expenseAmount = Val(dr.Item("Expr1"))
                    End If
                Else
                    expenseAmount = 0.0
                    dr.Close()
                End If
            End Using
        End Using

        sql = "Select Sum(TotalAmount) As Expr1 from IndirectExpenses WHERE DATEDIFF(day, TranDate, @TodayDate)= 0 And Deleted = 0"
        Using con4 As New SqlCeConnection(connectionString), cmd4 As New SqlCeCommand(sql, con4)
            cmd4.Parameters.AddWithValue("TodayDate", reportDate)
            con4.Open()
            Using dr As SqlCeDataReader = cmd4.ExecuteReader
                If dr.Read = True Then
                    If dr.Item("Expr1") Is DBNull.Value Then
                    Else
                        expenseAmount = expenseAmount + (Val(dr.Item("Expr1")))
                    End If
                    dr.Close()
                End If
            End Using
        End Using

        ' Received cash starts from SALE payments. The next three queries subtract SALE RETURN
        ' rows linked to a return, add CLIENT rows with no return link, and subtract CLIENT rows
        ' with one; for example 5000 - 300 + 1200 - 200 gives 5700.
        sql = "SELECT Sum(Amount) as Expr1 from PaymentRegister WHERE AccountType = @Type and DATEDIFF(day, TranDate, @TodayDate)= 0 and Deleted = 0"
        Using con5 As New SqlCeConnection(connectionString)
            Using cmd As New SqlCeCommand(sql, con5)
                cmd.Parameters.AddWithValue("Type", "SALE")
                cmd.Parameters.AddWithValue("TodayDate", reportDate)
                con5.Open()
                Using dr As SqlCeDataReader = cmd.ExecuteReader
                    If dr.Read = True Then
                        If dr.Item("Expr1") Is DBNull.Value Then
                        Else
                            receivedAmount = Val(dr.Item("Expr1"))
                        End If
                    Else
                        receivedAmount = 0.0
                        dr.Close()
                    End If
                End Using
            End Using
        End Using

        sql = "SELECT Sum(Amount) as Expr1 from PaymentRegister WHERE AccountType = @Type and DATEDIFF(day, TranDate, @TodayDate)= 0 and Deleted = 0 and ReturnTranId IS NOT NULL"
        Using con6 As New SqlCeConnection(connectionString)
            Using cmd As New SqlCeCommand(sql, con6)
                cmd.Parameters.AddWithValue("Type", "SALE RETURN")
                cmd.Parameters.AddWithValue("TodayDate", reportDate)
                con6.Open()
                Using dr As SqlCeDataReader = cmd.ExecuteReader
                    If dr.Read = True Then
                        If dr.Item("Expr1") Is DBNull.Value Then
                        Else
                            receivedAmount = receivedAmount - Val(dr.Item("Expr1"))
                        End If
                    Else
                        dr.Close()
                    End If
                End Using
            End Using
        End Using

        ' The ReturnTranId test splits CLIENT payments in two: rows without a return link are
        ' added here, and rows with one are subtracted by the next query.
        sql = "SELECT Sum(Amount) as Expr1 from PaymentRegister WHERE AccountType = @Type and DATEDIFF(day, TranDate, @TodayDate)= 0 and Deleted = 0 and ReturnTranId IS NULL"
        Using con7 As New SqlCeConnection(connectionString)
            Using cmd As New SqlCeCommand(sql, con7)
                cmd.Parameters.AddWithValue("Type", "CLIENT")
                cmd.Parameters.AddWithValue("TodayDate", reportDate)
                con7.Open()
                Using dr As SqlCeDataReader = cmd.ExecuteReader
                    If dr.Read = True Then
                        If dr.Item("Expr1") Is DBNull.Value Then
                        Else
                            receivedAmount = receivedAmount + Val(dr.Item("Expr1"))
                        End If
                    Else
                        dr.Close()
                    End If
                End Using
            End Using
        End Using

        sql = "SELECT Sum(Amount) as Expr1 from PaymentRegister WHERE AccountType = @Type and DATEDIFF(day, TranDate, @TodayDate)= 0 and Deleted = 0 and ReturnTranId IS NOT NULL"
        Using con8 As New SqlCeConnection(connectionString)
            Using cmd As New SqlCeCommand(sql, con8)
                cmd.Parameters.AddWithValue("Type", "CLIENT")
                cmd.Parameters.AddWithValue("TodayDate", reportDate)
                con8.Open()
                Using dr As SqlCeDataReader = cmd.ExecuteReader
                    If dr.Read = True Then
                        If dr.Item("Expr1") Is DBNull.Value Then
                        Else
                            receivedAmount = receivedAmount - Val(dr.Item("Expr1"))
                        End If
                    Else
                        dr.Close()
                    End If
                End Using
            End Using
        End Using

        ' The day's invoice rows feed the invoice counts, the hourly table and the client table,
        ' so the invoices are read from the database only once.
        Dim dt As New DataTable
        ' The day is matched on TranDate, but the hour comes from CreatedOn; style 108 renders it
        ' as hh:mi:ss on a 24-hour clock, such as 14:05:33.
        sql = "Select ClientName, TotalAmount, CONVERT(NVARCHAR(10), CreatedOn, 108) AS FormatedDate, Status from SaleInvoices WHERE Deleted = 0 and DATEDIFF(Day, TranDate, @TodayDate) = 0"
        Using cn As New SqlCeConnection(connectionString), cmd As New SqlCeCommand(sql, cn)
            cmd.Parameters.AddWithValue("TodayDate", reportDate)
            Using da As New SqlCeDataAdapter(cmd)
                da.Fill(dt)
            End Using
        End Using

        ' DataTable.Compute gives DBNull for Sum over no rows, and the string "0" is converted to
        ' 0 on assignment; IIf evaluates both branches, so each Compute runs twice.
        invoiceCount = IIf(IsDBNull(dt.Compute("Count(TotalAmount)", "")), "0", dt.Compute("Count(TotalAmount)", ""))
        invoiceAmount = IIf(IsDBNull(dt.Compute("Sum(TotalAmount)", "")), "0", dt.Compute("Sum(TotalAmount)", ""))
        ' The filter matches the Status text exactly, so only rows stored as UNPAID are counted.
        unpaidInvoiceCount = IIf(IsDBNull(dt.Compute("Count(TotalAmount)", "Status = 'UNPAID'")), "0", dt.Compute("Count(TotalAmount)", "Status = 'UNPAID'"))

        Dim hourindex As Integer = 0
        Dim count As Integer = 0
        Dim sum As Integer = 0
        Dim hour As String = String.Empty
        Dim nextHour As String = String.Empty
        Dim currentHourData As String = String.Empty
        ' Rows are cleared before refilling, so a repeated search leaves exactly 24 rows instead
        ' of appending more.
        hourlyTable.Clear()
        While hourindex <> 24
            ' Hours below ten get a leading zero so the LIKE prefix matches the hh part; hour 7
            ' becomes "07" and matches 07:15:30 but not 17:15:30.
            If hourindex < 10 Then
                hour = "0" & hourindex
            Else
                hour = hourindex
            End If

            ' Each hour is filtered separately from dt; an hour with no invoices gets count 0 and
            ' sum 0, so all 24 rows are always present.
            count = IIf(IsDBNull(dt.Compute("Count(TotalAmount)", "FormatedDate LIKE '" + hour + "%'")), "0", dt.Compute("Count(TotalAmount)", "FormatedDate LIKE '" + hour + "%'"))
            sum = IIf(IsDBNull(dt.Compute("Sum(TotalAmount)", "FormatedDate LIKE '" + hour + "%'")), "0", dt.Compute("Sum(TotalAmount)", "FormatedDate LIKE '" + hour + "%'"))

            hourlyTable.Rows.Add(hourindex, count, sum)
            hourindex = hourindex + 1
        End While

        ' Rows are merged by the exact client name text, so names that differ only in spelling
        ' form separate rows.
        clientsTable.Clear()
        Dim num As Integer = 0
        For Each row As DataRow In dt.Rows
            num = 0
            ' The name's single quotes are doubled for the filter expression, so O'Neil becomes
            ' 'O''Neil'. When no row matches, FirstOrDefault gives Nothing and IndexOf returns -1.
            num = clientsTable.Rows.IndexOf(clientsTable.Select(String.Format("Client = '{0}'", row.Item("ClientName").ToString().Replace("'", "''"))).FirstOrDefault)
            If num < 0 Then
                clientsTable.Rows.Add(row.Item("ClientName").ToString(), CDec(row.Item("TotalAmount")))
            Else
                ' For a name already present, this invoice total is added to the stored amount;
                ' two invoices of 400 and 600 leave 1000.
                clientsTable.Rows.Item(num).Item("Amount") = CDec(row.Item("TotalAmount")) + CDec(clientsTable.Rows.Item(num).Item("Amount"))
            End If
        Next

        ' One aggregate query returns both the day's return count and the return total; the total
        ' is later subtracted from invoiceAmount for net sales.
        sql = "Select Count(Id) As Expr1, Sum(TotalAmount) as Expr2 from SaleReturns WHERE DATEDIFF(day, TranDate, @TodayDate)= 0 And Deleted = 0"
        Using con9 As New SqlCeConnection(connectionString)
            Using cmd As New SqlCeCommand(sql, con9)
                cmd.Parameters.AddWithValue("TodayDate", reportDate)
                con9.Open()
                Using dr As SqlCeDataReader = cmd.ExecuteReader
                    If dr.Read = True Then
                        ' COUNT never yields NULL, but SUM does when there are no returns, so the
                        ' two values are checked separately.
                        If dr.Item("Expr1") Is DBNull.Value = False Then
                            saleReturnCount = Val(dr.Item("Expr1"))
                        End If
                        If dr.Item("Expr2") Is DBNull.Value Then
                        Else
                            saleReturnAmount = Val(dr.Item("Expr2"))
                        End If
                    Else
                        saleReturnAmount = 0.0
                        saleReturnCount = 0
                        dr.Close()
                    End If
                End Using
            End Using
        End Using

        Dim dt_invoices As New DataTable
        ' One row per invoice line; Qty is cast to decimal(18,3) and rounded, so a value like
        ' 1.23456 arrives as 1.235.
        sql = "Select SP.ItemId, SP.ItemName, ROUND(CAST(SP.Qty AS decimal(18,3)), 3) as QtySold from SaleInvoices AS S, SaleInvoiceParticulars AS SP WHERE SP.InvTranId = S.Id and S.Deleted = 0 and DATEDIFF(Day, S.TranDate, @TodayDate) = 0 and SP.Deleted = 0"
        Using cn As New SqlCeConnection(connectionString), cmd As New SqlCeCommand(sql, cn)
            cmd.Parameters.AddWithValue("TodayDate", reportDate)
            Using da As New SqlCeDataAdapter(cmd)
                da.Fill(dt_invoices)
            End Using
        End Using

        Dim dt_returns As New DataTable
        ' Return lines are read separately and only looked up by ItemId below, so an item that was
        ' returned but not sold that day never gets a row.
        sql = "Select SR.ItemId, SR.ItemName, ROUND(CAST(SR.Qty AS decimal(18,3)), 3) as QtyReturned from SaleReturns AS S, SaleReturnParticulars AS SR WHERE SR.ReturnTranId = S.Id and S.Deleted = 0 and DATEDIFF(Day, S.TranDate, @TodayDate) = 0 and SR.Deleted = 0"
        Using cn As New SqlCeConnection(connectionString), cmd As New SqlCeCommand(sql, cn)
            cmd.Parameters.AddWithValue("TodayDate", reportDate)
            Using da As New SqlCeDataAdapter(cmd)
                da.Fill(dt_returns)
            End Using
        End Using

        ' Only the first line of each ItemId adds a row, and the totals for that item are computed
        ' from all its lines at once.
        itemsTable.Clear()
        Dim soldQty As Decimal = 0
        Dim returnedQty As Decimal = 0
        For Each row As DataRow In dt_invoices.Rows
            num = 0
            ' A non-negative index means the item was already totalled by an earlier line, so that
            ' line is skipped.
            num = itemsTable.Rows.IndexOf(itemsTable.Select(String.Format("ItemId = '{0}'", row.Item("ItemId").ToString().Replace("'", "''"))).FirstOrDefault)
            If num < 0 Then
                ' Both sums use the full tables filtered by ItemId, with quotes doubled as in the
                ' client lookup; a missing sum becomes 0.
                soldQty = IIf(IsDBNull(dt_invoices.Compute("Sum(QtySold)", "ItemId = '" & row.Item("ItemId").ToString().Replace("'", "''") & "'")), "0", dt_invoices.Compute("Sum(QtySold)", "ItemId = '" & row.Item("ItemId").ToString().Replace("'", "''") & "'"))
                returnedQty = IIf(IsDBNull(dt_returns.Compute("Sum(QtyReturned)", "ItemId = '" & row.Item("ItemId").ToString().Replace("'", "''") & "'")), "0", dt_returns.Compute("Sum(QtyReturned)", "ItemId = '" & row.Item("ItemId").ToString().Replace("'", "''") & "'"))

                ' The net quantity is stored; for example lines of 3 and 2 sold with 1 returned
                ' give 4. The name comes from the first line seen for that ItemId.
                itemsTable.Rows.Add(row.Item("ItemId").ToString(), row.Item("ItemName").ToString(), soldQty - returnedQty)

            End If
        Next
    End Sub

    ''' <summary>
    ''' Runs on the UI thread after DoWork ends, so it may update controls and read the fields
    ''' DoWork wrote.
    ''' </summary>
    Private Sub ReportWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ReportWorker.RunWorkerCompleted
        ' IsBusy is already false here, so the Close call passes FormClosing without being
        ' cancelled again. The form is re-enabled first because FormClosing disabled it.
        If closeRequested = True Then
            Me.Enabled = True
            Me.Close()
            closeRequested = False
            Exit Sub
        End If
        LoadingImage.Visible = False
        ' An exception thrown in DoWork arrives here in e.Error; the labels and charts keep what
        ' the previous load showed.
        If e.Error IsNot Nothing Then
            MessageBox.Show(e.Error.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' N2 with en-IN groups the digits in the Indian way, so 1234567.5 shows as 12,34,567.50.
        PurchasesValueLabel.Text = currencySymbol + " " + purchaseAmount.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
        ExpensesValueLabel.Text = currencySymbol + " " + expenseAmount.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
        ReceivedValueLabel.Text = currencySymbol + " " + receivedAmount.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
        SaleReturnValueLabel.Text = currencySymbol + " " + saleReturnAmount.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
        SaleReturnCountValueLabel.Text = saleReturnCount
        InvoicesValueLabel.Text = invoiceCount
        UnpaidInvoicesValueLabel.Text = unpaidInvoiceCount
        ' Net sales are the invoice total less sale returns; for example 20000 invoiced and 1500
        ' returned shows 18500.00.
        NetSalesValueLabel.Text = currencySymbol + " " + (invoiceAmount - saleReturnAmount).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))

        ' Each filler reads only the tables DoWork built, so their order does not matter.
        FillHourlyCountChart()
        FillHourlyValueChart()
        FillClientsChart()
        FillItemsChart()

    End Sub

    ''' <summary>
    ''' Plots the invoice count for each hour with a tooltip label such as 2-3 PM : 4, then strips
    ''' the grids, ticks and Y labels so only the bars and hour marks remain.
    ''' </summary>
    Private Sub FillHourlyCountChart()

        HourlyCountChart.Series(0).Points.Clear()
        Dim hour As String = String.Empty
        For Each i As DataRow In hourlyTable.Rows
            ' The 24-hour value becomes a 12-hour range label, used only in the tooltip.
            Select Case i.Item("HourCount")
                Case 0
                    hour = "12-1 AM"
                Case 1
                    hour = "1-2 AM"
                Case 2
                    hour = "2-3 AM"
                Case 3
                    hour = "3-4 AM"
                Case 4
                    hour = "4-5 AM"
                Case 5
                    hour = "5-6 AM"
                Case 6
                    hour = "6-7 AM"
                Case 7
                    hour = "7-8 AM"
                Case 8
                    hour = "8-9 AM"
                Case 9
                    hour = "9-10 AM"
                Case 10
                    hour = "10-11 AM"
                Case 11
                    hour = "11-12 AM"
                Case 12
                    hour = "12-1 PM"
                Case 13
                    hour = "1-2 PM"
                Case 14
                    hour = "2-3 PM"
                Case 15
                    hour = "3-4 PM"
                Case 16
                    hour = "4-5 PM"
                Case 17
                    hour = "5-6 PM"
                Case 18
                    hour = "6-7 PM"
                Case 19
                    hour = "7-8 PM"
                Case 20
                    hour = "8-9 PM"
                Case 21
                    hour = "9-10 PM"
                Case 22
                    hour = "10-11 PM"
                Case 23
                    hour = "11-12 PM"
            End Select
            HourlyCountChart.Series(0).Points.AddXY(i.Item("HourCount"), i.Item("InvoiceCount").ToString())
            ' Points are cleared and added in hourlyTable order 0 to 23, so the point index equals
            ' HourCount and this picks the point just added.
            HourlyCountChart.Series(0).Points.Item(i.Item("HourCount")).ToolTip = String.Format(hour + " : " + i.Item("InvoiceCount").ToString(), hour)
        Next

        With Me.HourlyCountChart.ChartAreas(0)
            ' X runs from 0 to 24 in steps of 1 so every hour gets its own mark, and the end label
            ' at 24 is hidden.
            .AxisX.Minimum = 0
            .AxisX.Maximum = 24
            .AxisX.Interval = 1
            .AxisX.LabelStyle.IsEndLabelVisible = False
            .AxisY.LabelStyle.Enabled = False
            .AxisY.LabelStyle.ForeColor = Color.White
            .AxisY.LineWidth = 0
            .AxisX.LineWidth = 0
        End With
        HourlyCountChart.ChartAreas(0).AxisX.MajorGrid.Enabled = False
        HourlyCountChart.ChartAreas(0).AxisY.MajorGrid.Enabled = False
        HourlyCountChart.ChartAreas(0).AxisX.MinorGrid.Enabled = False
        HourlyCountChart.ChartAreas(0).AxisY.MinorGrid.Enabled = False

        HourlyCountChart.ChartAreas(0).AxisX.MajorTickMark.Enabled = False
        HourlyCountChart.ChartAreas(0).AxisY.MajorTickMark.Enabled = False
        HourlyCountChart.ChartAreas(0).AxisX.MinorTickMark.Enabled = False
        HourlyCountChart.ChartAreas(0).AxisY.MinorTickMark.Enabled = False

        ' Recomputes the automatic axis scaling for the new points, so a lower day's values are
        ' not drawn against the previous scale.
        HourlyCountChart.ResetAutoValues()
    End Sub

    ''' <summary>
    ''' Same layout as the count chart, but it plots each hour's Total and shows it as a currency
    ''' amount in the tooltip.
    ''' </summary>
    Private Sub FillHourlyValueChart()
        HourlyValueChart.Series(0).Points.Clear()
        Dim hour As String = String.Empty
        For Each i As DataRow In hourlyTable.Rows
            Select Case i.Item("HourCount")
                Case 0
                    hour = "12-1 AM"
                Case 1
                    hour = "1-2 AM"
                Case 2
                    hour = "2-3 AM"
                Case 3
                    hour = "3-4 AM"
                Case 4
                    hour = "4-5 AM"
                Case 5
                    hour = "5-6 AM"
                Case 6
                    hour = "6-7 AM"
                Case 7
                    hour = "7-8 AM"
                Case 8
                    hour = "8-9 AM"
                Case 9
                    hour = "9-10 AM"
                Case 10
                    hour = "10-11 AM"
                Case 11
                    hour = "11-12 AM"
                Case 12
                    hour = "12-1 PM"
                Case 13
                    hour = "1-2 PM"
                Case 14
                    hour = "2-3 PM"
                Case 15
                    hour = "3-4 PM"
                Case 16
                    hour = "4-5 PM"
                Case 17
                    hour = "5-6 PM"
                Case 18
                    hour = "6-7 PM"
                Case 19
                    hour = "7-8 PM"
                Case 20
                    hour = "8-9 PM"
                Case 21
                    hour = "9-10 PM"
                Case 22
                    hour = "10-11 PM"
                Case 23
                    hour = "11-12 PM"
            End Select

            HourlyValueChart.Series(0).Points.AddXY(i.Item("HourCount"), i.Item("Total").ToString())
            ' The tooltip amount comes from the Integer Total column, so it always ends in .00.
            HourlyValueChart.Series(0).Points.Item(i.Item("HourCount")).ToolTip = String.Format(hour + " : " + currencySymbol + " " + CDec(i.Item("Total")).ToString("N2", CultureInfo.GetCultureInfo("en-IN")), hour)
        Next

        With Me.HourlyValueChart.ChartAreas(0)
            .AxisX.Minimum = 0
            .AxisX.Maximum = 24
            .AxisX.Interval = 1
            .AxisX.LabelStyle.IsEndLabelVisible = False
            .AxisY.LabelStyle.Enabled = False
            .AxisY.LabelStyle.ForeColor = Color.White
            .AxisY.LineWidth = 0
            .AxisX.LineWidth = 0
        End With
        HourlyValueChart.ChartAreas(0).AxisX.MajorGrid.Enabled = False
        HourlyValueChart.ChartAreas(0).AxisY.MajorGrid.Enabled = False
        HourlyValueChart.ChartAreas(0).AxisX.MinorGrid.Enabled = False
        HourlyValueChart.ChartAreas(0).AxisY.MinorGrid.Enabled = False

        HourlyValueChart.ChartAreas(0).AxisX.MajorTickMark.Enabled = False
        HourlyValueChart.ChartAreas(0).AxisY.MajorTickMark.Enabled = False
        HourlyValueChart.ChartAreas(0).AxisX.MinorTickMark.Enabled = False
        HourlyValueChart.ChartAreas(0).AxisY.MinorTickMark.Enabled = False

        HourlyValueChart.ResetAutoValues()
    End Sub

    ''' <summary>
    ''' Shows the ten clients with the largest invoice totals as labelled bars, or hides the chart
    ''' and shows NoClientsLabel when there are no invoices.
    ''' </summary>
    Private Sub FillClientsChart()

        TopClientsChart.ChartAreas(0).AxisX.MajorGrid.Enabled = False
        TopClientsChart.ChartAreas(0).AxisY.MajorGrid.Enabled = False
        TopClientsChart.ChartAreas(0).AxisX.MinorGrid.Enabled = False
        TopClientsChart.ChartAreas(0).AxisY.MinorGrid.Enabled = False

        TopClientsChart.ChartAreas(0).AxisX.LineWidth = 0
        TopClientsChart.ChartAreas(0).AxisY.LineWidth = 0

        TopClientsChart.ChartAreas(0).AxisX.LabelStyle.Enabled = False
        TopClientsChart.ChartAreas(0).AxisY.LabelStyle.Enabled = False

        TopClientsChart.ChartAreas(0).AxisX.MajorTickMark.Enabled = False
        TopClientsChart.ChartAreas(0).AxisY.MajorTickMark.Enabled = False
        TopClientsChart.ChartAreas(0).AxisX.MinorTickMark.Enabled = False
        TopClientsChart.ChartAreas(0).AxisY.MinorTickMark.Enabled = False

        TopClientsChart.Series("Series1").Points.Clear()

        Dim chartTable As New DataTable
        ' chartTable refers to the same DataTable as clientsTable, so the blank padding rows below
        ' are added to clientsTable itself until the next load clears it.
        chartTable = clientsTable
        Dim xx As Integer = 0
        Dim itemCount As Integer = chartTable.Rows.Count
        Dim diff As Integer = 10 - itemCount
        ' With no clients the method stops before padding, so nothing is drawn and the empty-state
        ' label shows instead.
        If itemCount <= 0 Then
            NoClientsLabel.Visible = True
            TopClientsChart.Visible = False
            Exit Sub
        Else
            NoClientsLabel.Visible = False
            TopClientsChart.Visible = True
        End If
        ' Fewer than ten rows are padded with blank, zero-amount rows so the chart always has ten
        ' bars; three clients get seven blanks.
        If itemCount < 10 Then
            While itemCount <> 10
                chartTable.Rows.Add("", 0)
                itemCount = itemCount + 1
            End While
        End If
        ' Sorting ascending and then dropping rows from the front keeps the ten largest amounts,
        ' smallest first; with 14 clients the 4 smallest are removed.
        chartTable.DefaultView.Sort = "Amount ASC"
        chartTable = chartTable.DefaultView.ToTable
        While chartTable.Rows.Count > 10
            chartTable.Rows.RemoveAt(0)
        End While

        Dim i As Integer = 0
        For Each row As DataRow In chartTable.Rows()
            If i > 10 Then Exit For
            ' Each point gets its Y from Amount, so the bars follow the ascending sort order.
            TopClientsChart.Series("Series1").Points.AddXY(0, Val(row.Item("Amount")))
            TopClientsChart.Series("Series1").YValueMembers = Val(row.Item("Amount"))
            ' Padding rows have an empty name and get no label, so they show as empty slots.
            If row.Item("Client").ToString() <> "" Then
                ' Names longer than 25 characters are cut to their first 25, followed by an
                ' ellipsis, before the amount is added.
                If row.Item("Client").ToString().Length > 25 Then
                    TopClientsChart.Series("Series1").Points(xx).Label = row.Item("Client").ToString().Substring(0, 25) + "... : " + currencySymbol + " " + Val(row.Item("Amount")).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
                Else
                    TopClientsChart.Series("Series1").Points(xx).Label = row.Item("Client").ToString() + " : " + currencySymbol + " " + Val(row.Item("Amount")).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
                End If
            End If
            xx = xx + 1
            i = i + 1
        Next

        TopClientsChart.ResetAutoValues()
    End Sub

    ''' <summary>
    ''' Same top-ten layout as the client chart, but ranked by net quantity per item, with the
    ''' quantity text from AppUtilities.FormatAmount.
    ''' </summary>
    Private Sub FillItemsChart()

        TopItemsChart.ChartAreas(0).AxisX.MajorGrid.Enabled = False
        TopItemsChart.ChartAreas(0).AxisY.MajorGrid.Enabled = False
        TopItemsChart.ChartAreas(0).AxisX.MinorGrid.Enabled = False
        TopItemsChart.ChartAreas(0).AxisY.MinorGrid.Enabled = False

        TopItemsChart.ChartAreas(0).AxisX.LineWidth = 0
        TopItemsChart.ChartAreas(0).AxisY.LineWidth = 0

        TopItemsChart.ChartAreas(0).AxisX.LabelStyle.Enabled = False
        TopItemsChart.ChartAreas(0).AxisY.LabelStyle.Enabled = False

        TopItemsChart.ChartAreas(0).AxisX.MajorTickMark.Enabled = False
        TopItemsChart.ChartAreas(0).AxisY.MajorTickMark.Enabled = False
        TopItemsChart.ChartAreas(0).AxisX.MinorTickMark.Enabled = False
        TopItemsChart.ChartAreas(0).AxisY.MinorTickMark.Enabled = False

        TopItemsChart.Series("Series1").Points.Clear()

        Dim chartTable As New DataTable
        ' As with clients, this is the same table as itemsTable, so padding rows land in
        ' itemsTable until DoWork clears it.
        chartTable = itemsTable
        Dim xx As Integer = 0
        Dim itemCount As Integer = chartTable.Rows.Count
        Dim diff As Integer = 10 - itemCount
        If itemCount <= 0 Then
            NoItemsLabel.Visible = True
            TopItemsChart.Visible = False
            Exit Sub
        Else
            NoItemsLabel.Visible = False
            TopItemsChart.Visible = True
        End If
        If itemCount < 10 Then
            While itemCount <> 10
                ' Padding rows give ItemId, ItemName and Qty, matching the three columns created
                ' in CreateTables.
                chartTable.Rows.Add("", "", 0)
                itemCount = itemCount + 1
            End While
        End If
        ' Items are ranked by net quantity, so an item with more returns than sales has a negative
        ' Qty and sorts to the front, where it is trimmed first.
        chartTable.DefaultView.Sort = "Qty ASC"
        chartTable = chartTable.DefaultView.ToTable
        While chartTable.Rows.Count > 10
            chartTable.Rows.RemoveAt(0)
        End While

        Dim i As Integer = 0
        For Each row As DataRow In chartTable.Rows()
            If i > 10 Then Exit For
            TopItemsChart.Series("Series1").Points.AddXY(0, Val(row.Item("Qty")))
            TopItemsChart.Series("Series1").YValueMembers = Val(row.Item("Qty"))
            ' Only real items get a label; the blank padding bars stay unlabelled.
            If row.Item("ItemName").ToString() <> "" Then
                If row.Item("ItemName").ToString().Length > 25 Then
                    TopItemsChart.Series("Series1").Points(xx).Label = row.Item("ItemName").ToString().Substring(0, 25) + "... : " + AppUtilities.FormatAmount(CDec((row.Item("Qty").ToString())))
                Else
                    TopItemsChart.Series("Series1").Points(xx).Label = row.Item("ItemName").ToString() + " : " + AppUtilities.FormatAmount(CDec((row.Item("Qty").ToString())))
                End If
            End If
            xx = xx + 1
            i = i + 1
        Next

        TopItemsChart.ResetAutoValues()
    End Sub

    ''' <summary>
    ''' Closing while the worker runs cancels the close and disables the form. The form waits for
    ''' DoWork to end, and RunWorkerCompleted then sees closeRequested and closes it.
    ''' </summary>
    Private Sub DailySummaryReportForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If ReportWorker.IsBusy Then
            closeRequested = True
            If ReportWorker.IsBusy = True Then
                ' Cancel the asynchronous operation.
                ReportWorker.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' While the worker is still running, the tables are left in place for DoWork and the chart
    ''' fillers; otherwise the references are dropped.
    ''' </summary>
    Private Sub DailySummaryReportForm_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If ReportWorker.IsBusy Then Exit Sub
        hourlyTable = Nothing
        clientsTable = Nothing
        itemsTable = Nothing
    End Sub

    Private Sub DailySummaryReportForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape goes through Me.Close, so it follows the same deferred-close path as any other
        ' close during a load.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Reruns the report for the date now in the picker, and is turned away with a message if a
    ''' load is still running.
    ''' </summary>
    Private Sub SearchButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SearchButton.Click
        LoadReport()
    End Sub
End Class
