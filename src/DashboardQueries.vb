' Builds dashboard figures from a SQL Server Compact database: totals of sales, receipts and
' outgoing payments over a period, plus current counts of unpaid, overdue, open and present
' records. GetSummary turns a period label into a start and end date and passes that pair to
' GetSaleTotals, GetReceivedAmount and GetExpensesTotal, while GetCounters calls the counting
' functions and GetOutstandingAmount with no arguments. Each query opens and disposes its own
' connection, built from the connection string read once into a module field. GetOutstandingAmount
' refills the shared accountTable and then walks it in memory through GetAccountBalance. Both
' dashboard functions return string dictionaries whose money values carry the currency symbol and
' Indian digit grouping.
Imports System.Data.SqlServerCe

Partial Module DashboardQueries
    Dim dbConnection As New SqlCeConnection(BillingData.GetConnectionString())
    ''' <summary>
    ''' The connection string every query uses, fetched once when the module's fields are first
    ''' initialised rather than on each call.
    ''' </summary>
    Dim connectionString As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Shared module state: after GetOutstandingAmount runs it holds every non-deleted
    ''' AccountRegister row, and it is emptied and refilled on each call.
    ''' </summary>
    Dim accountTable As New DataTable

    Public Function GetSummary(ByVal periodName As String) As Dictionary(Of String, String)
        ' The four keys are fixed here and each is overwritten below once the queries return.
        Dim ans As New Dictionary(Of String, String)
        ans.Add("invoice.total", "0")
        ans.Add("invoice.count", "0")
        ans.Add("amount.received", "0")
        ans.Add("amount.paid", "0")
        Dim ds As DateTime = System.Data.SqlTypes.SqlDateTime.MinValue.Value.AddDays(1)
        Dim de As DateTime = Now
        Dim label As String = periodName
        ' Any label not listed here leaves ds at the day after the earliest date the database
        ' accepts and de at the current moment, so the totals then cover every row dated up to now.
        Select Case label
            Case "Today"
                ds = Now.Date
                de = ds

            Case "This week"
                Dim dt As DateTime = Now.Date
                ' Sunday is 0, so dow is the number of days since Sunday; on a Wednesday dow = 3,
                ' ds is the Sunday three days back and de the Saturday after it.
                Dim dow As Int32 = Now.DayOfWeek - DayOfWeek.Sunday
                ds = dt.AddDays(-dow)
                de = ds.AddDays(6)

            Case "This month"
                Dim dt As DateTime = Now.Date
                Dim di As DateTime = New DateTime(dt.Year, dt.Month, 1)
                ds = di
                ' The first of next month minus one day is the last day of this month, e.g. any
                ' day in February of a leap year gives ds on the 1st and de on the 29th.
                de = di.AddMonths(1).AddDays(-1)

            Case "Last 30 days"
                Dim dt As DateTime = Now.Date
                ' ds is 30 days back and de is today's midnight, so the range covers 31 calendar
                ' days counting today.
                ds = dt.AddDays(-30)
                de = dt

            Case "Last 90 days"
                Dim dt As DateTime = Now.Date
                ds = dt.AddDays(-90)
                de = dt
        End Select
        Dim val As Decimal
        Dim cnt As Integer
        ' The same ds and de go to all three totals, though GetExpensesTotal moves its
        ' supplier-payment bounds out by a day on each side.
        Dim sale As Tuple(Of Decimal, Integer) = GetSaleTotals(ds, de)
        Dim ar As Decimal = GetReceivedAmount(ds, de)
        Dim ap As Decimal = GetExpensesTotal(ds, de)
        val = sale.Item1
        cnt = sale.Item2
        ' The Integer count is stored as its string form, since the dictionary holds strings.
        ans.Item("invoice.count") = cnt
        ' N0 in the en-IN culture rounds to whole units and groups digits in lakhs and crores,
        ' e.g. 1234567.6 becomes "12,34,568" after the currency symbol and a space.
        ans.Item("invoice.total") = Defaults.CurrencySymbol & " " & val.ToString("N0", Globalization.CultureInfo.GetCultureInfo("en-IN"))
        ans.Item("amount.received") = Defaults.CurrencySymbol & " " & ar.ToString("N0", Globalization.CultureInfo.GetCultureInfo("en-IN"))
        ans.Item("amount.paid") = Defaults.CurrencySymbol & " " & ap.ToString("N0", Globalization.CultureInfo.GetCultureInfo("en-IN"))
        Return ans
    End Function

    Public Function GetCounters() As Dictionary(Of String, String)
        Dim ans As New Dictionary(Of String, String)
        ans.Add("outstanding.amount", "0")
        ans.Add("invoice.unpaid.count", "0")
        ans.Add("purchase.unpaid.count", "0")
        ans.Add("invoice.overdue.count", "0")
        ans.Add("quotation.open.count", "0")
        ans.Add("staff.present.count", "0")

        ' Each counter runs its own query on its own connection, so the figures come from separate
        ' reads rather than one snapshot.
        Dim ppc As Integer = CountUnpaidPurchases()
        Dim oic As Integer = CountUnpaidSales()
        Dim om As Decimal, oi As Integer
        Dim upi As Integer = oic
        Dim ioc As Integer = CountOverdueSales()
        om = GetOutstandingAmount()
        oi = CountOpenQuotations()
        Dim qct As Integer = CountPresentStaff()

        ans.Item("invoice.unpaid.count") = upi
        ans.Item("outstanding.amount") = Defaults.CurrencySymbol & " " & om.ToString("N0", Globalization.CultureInfo.GetCultureInfo("en-IN"))
        ans.Item("purchase.unpaid.count") = ppc
        ans.Item("invoice.overdue.count") = ioc
        ans.Item("quotation.open.count") = oi
        ans.Item("staff.present.count") = qct

        Return ans
    End Function

    Public Function GetSaleTotals(ByVal ds As DateTime, ByVal de As DateTime) As Tuple(Of Decimal, Integer)
        Dim val As Decimal = 0
        Dim cnt As Integer
        ' Both bounds are inclusive and deleted invoices are excluded; Sum is NULL when no invoice
        ' matches while Count is 0, which is why each column is checked for DBNull on its own.
        Dim sqlsale As String = "Select Sum(TotalAmount) as TotalSale, Count(*) as InvoiceCount from SaleInvoices where TranDate >= @StartDate AND " & _
                "TranDate <= @EndDate and Deleted = 0"
        Using cnsale As New SqlCeConnection(connectionString)
            Using csale As New SqlCeCommand(sqlsale, cnsale)
                csale.Parameters.AddWithValue("StartDate", ds)
                csale.Parameters.AddWithValue("EndDate", de)
                cnsale.Open()
                Using drsale As SqlCeDataReader = csale.ExecuteReader
                    ' An aggregate query without grouping yields one row, so the loop body runs
                    ' once.
                    Do While drsale.Read
                        If Not drsale("TotalSale") Is DBNull.Value Then val = AppUtilities.FormatAmount(CDec(drsale("TotalSale").ToString))
                        If Not drsale("InvoiceCount") Is DBNull.Value Then cnt = CInt(drsale("InvoiceCount"))
                    Loop
                End Using
            End Using
        End Using
        Return Tuple.Create(val, cnt)
    End Function

    Public Function GetReceivedAmount(ByVal ds As DateTime, ByVal de As DateTime) As Decimal
        Dim val As Decimal = 0
        ' Money received is payments booked against CLIENT or SALE accounts, leaving out deleted
        ' rows and rows that carry a ReturnTranId.
        Dim sqlsale As String = "Select SUM(Amount) as Expr1 from PaymentRegister where (AccountType = 'CLIENT' OR AccountType = 'SALE') and " & _
                "TranDate >= @StartDate AND TranDate <= @EndDate and ReturnTranId IS NULL and Deleted = 0"
        Using cnsale As New SqlCeConnection(connectionString)
            Using csale As New SqlCeCommand(sqlsale, cnsale)
                csale.Parameters.AddWithValue("StartDate", ds)
                csale.Parameters.AddWithValue("EndDate", de)
                cnsale.Open()
                Using drsale As SqlCeDataReader = csale.ExecuteReader
                    Do While drsale.Read
                        If Not drsale("Expr1") Is DBNull.Value Then val = AppUtilities.FormatAmount(CDec(drsale("Expr1").ToString))
                    Loop
                End Using
            End Using
        End Using
        Return val
    End Function

    Public Function CountUnpaidPurchases() As Integer
        Dim val As Integer = 0
        Using cn As New SqlCeConnection(connectionString)
            ' Under SQL's three-valued logic NOT Status = 'PAID' is unknown for a NULL Status, so
            ' rows with no status are not counted; rows with ShowStatus other than 1 are skipped
            ' too.
            Dim sql As String = "SELECT Count(Id) as Expr1 from ProductPurchases WHERE Deleted = 0 and NOT Status = 'PAID' and ShowStatus = 1"
            Using c As New SqlCeCommand(sql, cn)
                cn.Open()
                Using dr As SqlCeDataReader = c.ExecuteReader
                    Do While dr.Read
                        If Not dr("Expr1") Is DBNull.Value Then val = CInt(dr("Expr1").ToString)
                    Loop
                End Using
            End Using
        End Using
        Return val
    End Function
    Public Function CountUnpaidSales() As Integer
        Dim val As Integer = 0
        Using cn As New SqlCeConnection(connectionString)
            Dim sql As String = "SELECT Count(Id) as Expr1 from SaleInvoices WHERE Deleted = 0 and NOT Status = 'PAID' and ShowStatus = 1"
            Using c As New SqlCeCommand(sql, cn)
                cn.Open()
                Using dr As SqlCeDataReader = c.ExecuteReader
                    Do While dr.Read
                        If Not dr("Expr1") Is DBNull.Value Then val = CInt(dr("Expr1").ToString)
                    Loop
                End Using
            End Using
        End Using
        Return val
    End Function
    Public Function CountOverdueSales() As Integer
        Dim val As Integer
        Using cn As New SqlCeConnection(connectionString)
            ' Same filter as CountUnpaidSales plus DueDate at or before the current moment, so an
            ' invoice due at today's midnight counts as overdue from the start of that day.
            Dim sql As String = "SELECT Count(Id) as Expr1 from SaleInvoices WHERE Deleted = 0 and NOT Status = 'PAID' and ShowStatus = 1 and DueDate <= @TranDate"
            Using c As New SqlCeCommand(sql, cn)
                cn.Open()
                c.Parameters.AddWithValue("TranDate", Now())
                Using dr As SqlCeDataReader = c.ExecuteReader
                    Do While dr.Read
                        If Not dr("Expr1") Is DBNull.Value Then val = CInt(dr("Expr1").ToString)
                    Loop
                End Using
            End Using
        End Using
        Return val
    End Function
    Public Function GetOutstandingAmount() As Decimal
        ' dt holds only the ClientId of each non-deleted client, newest Id first; the order does
        ' not change the sum.
        Dim dt As New DataTable
        Dim sql As String
        Using cn As New SqlCeConnection(connectionString)
            sql = "SELECT ClientId from ClientRegister where Deleted = 0 Order By Id Desc"
            Using c As New SqlCeCommand(sql, cn)
                Using da As New SqlCeDataAdapter(c)
                    dt.Clear()
                    da.Fill(dt)
                End Using
            End Using
        End Using
        sql = "SELECT * from AccountRegister where Deleted = 0"
        Using cn As New SqlCeConnection(connectionString)
            Using c As New SqlCeCommand(sql, cn)
                Using da As New SqlCeDataAdapter(c)
                    ' Clear followed by AcceptChanges empties the shared table before Fill, so
                    ' rows from an earlier call are not added a second time.
                    accountTable.Clear()
                    accountTable.AcceptChanges()
                    da.Fill(accountTable)
                End Using
            End Using
        End Using
        Dim ts As Decimal = 0
        If dt.Rows.Count > 0 Then
            For Each rw As DataRow In dt.Rows
                ' Each client triggers a full scan of accountTable, so the work grows with the
                ' number of clients times the number of account rows.
                Dim av As Decimal = GetAccountBalance(accountTable, rw.Item("ClientId").ToString, "CLIENT")
                ' Only clients whose debits exceed credits contribute; balances of -500 and +200
                ' give ts = -500 and a returned FormatAmount(500), so credit balances never offset
                ' other clients' debts.
                If av < 0 Then ts += av
            Next
        End If
        Return AppUtilities.FormatAmount(ts * -1)
    End Function
    ''' <summary>
    ''' Credit minus debit for one account, summed over AccountRegister rows already read into
    ''' accounts: the straight sum that BillingData.GetAccountBalance runs for accounts other than
    ''' suppliers.
    ''' </summary>
    Private Function GetAccountBalance(ByVal accounts As DataTable, ByVal accountId As String, ByVal accountType As String) As Decimal
        Dim balance As Decimal = 0
        For Each row As DataRow In accounts.Rows
            ' Type and Id must both match ignoring case, with the Id compared as text.
            If String.Equals(row("AccountType").ToString, accountType, StringComparison.OrdinalIgnoreCase) AndAlso
                    String.Equals(row("AccountId").ToString, accountId, StringComparison.OrdinalIgnoreCase) Then
                ' A NULL amount counts as zero; rows with CrAmt 100 and DrAmt 250 leave the
                ' balance at -150.
                If Not row("CrAmt") Is DBNull.Value Then balance += CDec(row("CrAmt"))
                If Not row("DrAmt") Is DBNull.Value Then balance -= CDec(row("DrAmt"))
            End If
        Next
        Return balance
    End Function
    Public Function CountOpenQuotations() As Integer
        Dim val As Integer = 0
        Using cn As New SqlCeConnection(connectionString)
            Dim sql As String = "SELECT Count(Id) as Expr1 from QuotationRegister WHERE Deleted = 0 and isClosed = 0 and ShowStatus = 1"
            Using c As New SqlCeCommand(sql, cn)
                cn.Open()
                Using dr As SqlCeDataReader = c.ExecuteReader
                    Do While dr.Read
                        If Not dr("Expr1") Is DBNull.Value Then val = CInt(dr("Expr1").ToString)
                    Loop
                End Using
            End Using
        End Using
        Return val
    End Function
    Public Function CountPresentStaff() As Integer
        Dim val As Integer = 0
        Using cn As New SqlCeConnection(connectionString)
            ' AttDate must equal today's midnight exactly, so an attendance row stored with a time
            ' of day does not match.
            Dim sql As String = "SELECT Count(Id) as Expr1 from AttendanceRegister WHERE Present = 1 and AttDate = @TranDate"
            Using c As New SqlCeCommand(sql, cn)
                cn.Open()
                c.Parameters.AddWithValue("TranDate", Now.Date)
                Using dr As SqlCeDataReader = c.ExecuteReader
                    Do While dr.Read
                        If Not dr("Expr1") Is DBNull.Value Then val = CInt(dr("Expr1").ToString)
                    Loop
                End Using
            End Using
        End Using
        Return val
    End Function
    ''' <summary>
    ''' Counts present rows over an inclusive date range, so one person present on three days counts
    ''' three times; the count is returned as a Decimal.
    ''' </summary>
    Public Function GetPresentCount(ByVal ds As DateTime, ByVal de As DateTime) As Decimal
        Dim val As Decimal = 0
        Using cn As New SqlCeConnection(connectionString)
            Dim sql As String = "SELECT Count(Id) as Expr1 from AttendanceRegister WHERE Present = 1 and AttDate >= @StartDate and AttDate <= @EndDate"
            Using c As New SqlCeCommand(sql, cn)
                cn.Open()
                c.Parameters.AddWithValue("StartDate", ds)
                c.Parameters.AddWithValue("EndDate", de)
                Using dr As SqlCeDataReader = c.ExecuteReader
                    Do While dr.Read
                        If Not dr("Expr1") Is DBNull.Value Then val = CDec(dr("Expr1").ToString)
                    Loop
                End Using
            End Using
        End Using
        Return val
    End Function
    ''' <summary>
    ''' Outgoing money for the range: supplier payments, employee payments and expense entries,
    ''' summed in memory row by row rather than with SUM in SQL.
    ''' </summary>
    Public Function GetExpensesTotal(ByVal ds As DateTime, ByVal de As DateTime) As Decimal
        Dim total As Decimal = 0
        Dim sql As String = String.Empty
        Dim dtapaid As New DataTable
        '=== <get Purchases paid amount> ===
        sql = "Select Amount from PaymentRegister WHERE AccountType = 'SUPPLIER' and Deleted = 0 and TranDate > @FromDate and TranDate < @ToDate and PReturnId IS NULL"
        Using cnven As New SqlCeConnection(connectionString)
            Using cven As New SqlCeCommand(sql, cnven)
                ' Strict bounds one day outside ds and de: with de at a midnight, ToDate is the
                ' next midnight, so supplier payments at any time on de are included, and any time
                ' after the midnight before ds is included too; payments carrying a PReturnId are
                ' excluded.
                cven.Parameters.AddWithValue("FromDate", ds.AddDays(-1))
                cven.Parameters.AddWithValue("ToDate", de.AddDays(1))
                Using daven As New SqlCeDataAdapter(cven)
                    dtapaid = New DataTable
                    daven.Fill(dtapaid)
                End Using
            End Using
        End Using
        For Each dr As DataRow In dtapaid.Rows
            ' Val reads the amount through its text as a Double, which is converted back into the
            ' Decimal running total.
            total += Val(dr("Amount"))
        Next
        '=== </get Purchases paid amount> ===

        '=== <get employee paid amount> ===
        sql = "Select Amount from PaymentRegister WHERE AccountType = 'EMPLOYEE' and Deleted = 0 and TranDate >= @FromDate and TranDate <= @ToDate "
        Using cn As New SqlCeConnection(connectionString)
            Using c As New SqlCeCommand(sql, cn)
                ' Employee payments use inclusive bounds with the unchanged ds and de, unlike the
                ' supplier query above.
                c.Parameters.AddWithValue("FromDate", ds)
                c.Parameters.AddWithValue("ToDate", de)
                Using da As New SqlCeDataAdapter(c)
                    ' dtapaid is replaced rather than cleared before each fill, so each loop sums
                    ' only its own query's rows.
                    dtapaid = New DataTable
                    da.Fill(dtapaid)
                End Using
            End Using
        End Using
        For Each dr As DataRow In dtapaid.Rows
            total += Val(dr("Amount"))
        Next
        '=== </get employee paid amount> ===

        '=== <get total expense paid amount> ===
        sql = "Select Amount from ExpenseRegister where Deleted = 0 and TranDate >= @FromDate and TranDate <= @ToDate "
        Using cn As New SqlCeConnection(connectionString)
            Using c As New SqlCeCommand(sql, cn)
                ' Expense entries use the same inclusive range and are added into the one running
                ' total with the two payment sums.
                c.Parameters.AddWithValue("FromDate", ds)
                c.Parameters.AddWithValue("ToDate", de)
                Using da As New SqlCeDataAdapter(c)
                    dtapaid = New DataTable
                    da.Fill(dtapaid)
                End Using
            End Using
        End Using
        For Each dr As DataRow In dtapaid.Rows
            total += Val(dr("Amount"))
        Next
        '=== </get total expense paid amount> ===
        Return total
    End Function
End Module
