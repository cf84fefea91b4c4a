' Supplies dashboard figures from the SQL Server Compact database: today's and this month's totals
' of sales, receipts, client payments, purchases and expenses, today's attendance count, total
' client outstanding, and the last price an item was sold to a client. Most methods share the
' module-level connection con. Each opens it, runs one aggregate query, reads the single row
' through a data reader, and closes the connection before returning, so calls must not overlap.
' ReloadConnection rebuilds that connection when the connection string changes. Each total method
' takes a fallback value foo, which it returns unchanged when the query yields no row or a NULL
' sum.
Imports System.Data.SqlServerCe

Module DashboardQueries2

    ' Global Variable section
    Private con As New SqlCeConnection(BillingData.GetConnectionString())               ' Connecting to database
    ''' <summary>
    ''' Connection string kept separately for GetClientOutstandingTotal, which builds its own
    ''' connection from it instead of using con.
    ''' </summary>
    Private sqlconnection1 As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Both bounds are evaluated once, when the module is first used, so the month range used by
    ''' the InRange methods stays on that month for the rest of the run.
    ''' </summary>
    Private ReadOnly mForm As Date = AppUtilities.GetFirstDayOfMonth(Now)
    Private ReadOnly mTo As Date = AppUtilities.GetLastDayOfMonth(Now)
    ' Global variable ends here
    Public Sub ReloadConnection()
        ' Replaces the shared connection and the stored string with ones built from the current
        ' connection string, so later queries from every method here go to whatever database that
        ' string now names.
        con = New SqlCeConnection(BillingData.GetConnectionString())
        sqlconnection1 = BillingData.GetConnectionString()
    End Sub
    ''' <summary>
    ''' Returns the sum of TotalAmount over non-deleted sale invoices dated today. SUM over no rows
    ''' gives NULL, so with no invoices today and foo = 0 it returns 0.
    ''' </summary>
    Public Function GetTodaySalesTotal(ByVal foo As Decimal) As Decimal            'Get todays sales
        ' Open throws if the shared connection is already open, which is why every method here
        ' closes it before returning.
        con.Open()                                                              ' Connection opening
        Try
        ' DATEDIFF in days is zero only when TranDate falls on the same calendar day as the
        ' parameter, whatever its time of day, so an invoice at 23:59 today still counts.
        Dim query As String = "Select Sum(TotalAmount) as Expr1 from SaleInvoices where DATEDIFF(day, TranDate, " _
        & "@TranDate) = 0 and Deleted = 0"
        Dim command As New SqlCeCommand(query, con)                                 ' Passing query to sqlcecommand
        command.Parameters.AddWithValue("TranDate", Now.Date)
        Dim reader1 As SqlCeDataReader = command.ExecuteReader()
        If reader1.Read() Then
            If Not reader1("Expr1") Is DBNull.Value Then                          ' Checking not equal to null value
                ' CDec converts the aggregate to Decimal, and foo is reused to carry the result.
                foo = CDec(reader1("Expr1"))
            End If
        End If
        reader1.Close()
        con.Close()                                                             ' Closing data base connection
        reader1.Dispose()
        command.Dispose()
        Return foo
        Finally
            con.Close()
        End Try
    End Function
    ''' <summary>
    ''' Same pattern as GetTodaySalesTotal, but over PaymentRegister, counting only Cash payments
    ''' against CLIENT or SALE accounts. Its rows are therefore a subset of those
    ''' GetTodayClientReceipts sums for the same day.
    ''' </summary>
    Public Function GetTodayCashReceipts(ByVal foo As Decimal) As Decimal            'Get todays cach received from clients
        con.Open()                                                              ' Connection opening
        Dim query As String = "Select SUM(Amount) as Expr1 from PaymentRegister where " _
        & "(AccountType = 'CLIENT' OR AccountType = 'SALE') and PaymentMode = 'Cash' and " _
        & "DATEDIFF(day, TranDate, @TranDate) = 0 and Deleted = 0"
        Dim command As New SqlCeCommand(query, con)                                 ' Passing query to sqlcecommand
        command.Parameters.AddWithValue("TranDate", Now.Date)
        Dim reader1 As SqlCeDataReader = command.ExecuteReader()
        If reader1.Read() Then
            If Not reader1("Expr1") Is DBNull.Value Then                          ' Checking not equal to null value
                foo = CDec(reader1("Expr1"))
            End If
        End If
        reader1.Close()
        con.Close()                                                             ' Closing data base connection
        reader1.Dispose()
        command.Dispose()
        Return foo
    End Function
    ''' <summary>
    ''' Same filter as GetTodayCashReceipts without the PaymentMode condition, so payments in every
    ''' mode are included.
    ''' </summary>
    Public Function GetTodayClientReceipts(ByVal foo As Decimal) As Decimal            'Get todays recieved from clients
        con.Open()                                                              ' Connection opening
        Dim query As String = "Select SUM(Amount) as Expr1 from PaymentRegister where " _
        & "(AccountType = 'CLIENT' OR AccountType = 'SALE') and " _
        & "DATEDIFF(day, TranDate, @TranDate) = 0 and Deleted = 0"
        Dim command As New SqlCeCommand(query, con)                                 ' Passing query to sqlcecommand
        command.Parameters.AddWithValue("TranDate", Now.Date)
        Dim reader1 As SqlCeDataReader = command.ExecuteReader()
        If reader1.Read() Then
            If Not reader1("Expr1") Is DBNull.Value Then                          ' Checking not equal to null value
                foo = CDec(reader1("Expr1"))
            End If
        End If
        reader1.Close()
        con.Close()                                                             ' Closing data base connection
        reader1.Dispose()
        command.Dispose()
        Return foo
    End Function
    ''' <summary>
    ''' Adds only negative account balances across all non-deleted clients and returns the negated
    ''' sum. For example, balances -500, 200 and -300 with foo = 0 make foo -800 and return 800. A
    ''' nonzero foo is negated together with the total.
    ''' </summary>
    Public Function GetClientOutstandingTotal(ByVal foo As Decimal) As Decimal            'Get total client outstanding
        Dim dt As New DataTable

        ' Uses its own connection built from sqlconnection1, which shadows the module field con
        ' here; the Using blocks dispose it once the client list is filled.
        Using con As New SqlCeConnection(sqlconnection1)

            Using sqlCom As New SqlCeCommand("SELECT ClientId from ClientRegister where Deleted = 0 Order By Id Desc", con)


                Using sda As New SqlCeDataAdapter(sqlCom)
                    dt.Clear()
                    ' Fill opens and closes the connection itself, so no explicit Open is needed.
                    sda.Fill(dt)

                End Using

            End Using
        End Using

        'All contacts have been retrieved from db
        If Not dt.Rows.Count = 0 Then
            For Each row As DataRow In dt.Rows
                ' One balance lookup per client through BillingData.GetAccountBalance with the
                ' CLIENT account type, so the cost grows with the number of clients.
                Dim clientBalance As Decimal = BillingData.GetAccountBalance(row("ClientId").ToString, "CLIENT")
                ' Positive balances are skipped and therefore never offset the negative ones.
                If clientBalance < 0 Then
                    foo += clientBalance
                End If

            Next
        End If

        dt.Clear()

        Return foo * -1

    End Function
    ''' <summary>
    ''' Sums today's payments booked only against CLIENT accounts, unlike the receipt methods, which
    ''' also include SALE. Returns foo when there are none.
    ''' </summary>
    Public Function GetTodayClientPayments(ByVal foo As Decimal) As Decimal            'Get todays advance payments
        con.Open()                                                              ' Connection opening
        Dim query As String = "Select SUM(Amount) as Expr1 from PaymentRegister where " _
        & "AccountType = 'CLIENT' and " _
        & "DATEDIFF(day, TranDate, @TranDate) = 0 and Deleted = 0"
        Dim command As New SqlCeCommand(query, con)                                 ' Passing query to sqlcecommand
        command.Parameters.AddWithValue("TranDate", Now.Date)
        Dim reader1 As SqlCeDataReader = command.ExecuteReader()
        If reader1.Read() Then
            If Not reader1("Expr1") Is DBNull.Value Then                          ' Checking not equal to null value
                foo = CDec(reader1("Expr1"))
            End If
        End If
        reader1.Close()
        con.Close()                                                             ' Closing data base connection
        reader1.Dispose()
        command.Dispose()
        Return foo
    End Function
    ''' <summary>
    ''' Matches the day on PurchaseDate rather than TranDate.
    ''' </summary>
    Public Function GetTodayPurchaseTotal(ByVal foo As Decimal) As Decimal            'Get todays purchases
        con.Open()                                                              ' Connection opening
        Dim query As String = "Select SUM(TotalAmount) as Expr1 from ProductPurchases where " _
        & "DATEDIFF(day, PurchaseDate, @TranDate) = 0 and Deleted = 0"
        Dim command As New SqlCeCommand(query, con)                                 ' Passing query to sqlcecommand
        command.Parameters.AddWithValue("TranDate", Now.Date)
        Dim reader1 As SqlCeDataReader = command.ExecuteReader()
        If reader1.Read() Then
            If Not reader1("Expr1") Is DBNull.Value Then                          ' Checking not equal to null value
                foo = CDec(reader1("Expr1"))
            End If
        End If
        reader1.Close()
        con.Close()                                                             ' Closing data base connection
        reader1.Dispose()
        command.Dispose()
        Return foo
    End Function
    ''' <summary>
    ''' Sums today's non-deleted expenses from ExpenseRegister, returning foo when none exist.
    ''' </summary>
    Public Function GetTodayExpenseTotal(ByVal foo As Decimal) As Decimal            'Get todays expense
        con.Open()                                                              ' Connection opening
        Dim query As String = "Select SUM(Amount) as Expr1 from ExpenseRegister where " _
        & "DATEDIFF(day, TranDate, @TranDate) = 0 and Deleted = 0"
        Dim command As New SqlCeCommand(query, con)                                 ' Passing query to sqlcecommand
        command.Parameters.AddWithValue("TranDate", Now.Date)
        Dim reader1 As SqlCeDataReader = command.ExecuteReader()
        If reader1.Read() Then
            If Not reader1("Expr1") Is DBNull.Value Then                          ' Checking not equal to null value
                foo = CDec(reader1("Expr1"))
            End If
        End If
        reader1.Close()
        con.Close()                                                             ' Closing data base connection
        reader1.Dispose()
        command.Dispose()
        Return foo
    End Function
    ''' <summary>
    ''' Counts today's attendance rows marked present and returns the count as text. COUNT never
    ''' yields NULL, so once a row is read the result is a number, "0" when nobody is present. foo
    ''' comes back only if no row is read.
    ''' </summary>
    Public Function GetTodayPresentCount(ByVal foo As String) As String            'Get todays attendance
        con.Open()                                                              ' Connection opening
        Dim query As String = "Select Count(Id) as Expr1 from AttendanceRegister where " _
        & "DATEDIFF(day, AttDate, @TranDate) = 0 and Present = @Present"
        Dim command As New SqlCeCommand(query, con)                                 ' Passing query to sqlcecommand
        command.Parameters.AddWithValue("TranDate", Now.Date)
        ' Present is passed as a Boolean parameter rather than written into the query text.
        command.Parameters.AddWithValue("Present", True)
        Dim reader1 As SqlCeDataReader = command.ExecuteReader()
        If reader1.Read() Then
            If Not reader1("Expr1") Is DBNull.Value Then                          ' Checking not equal to null value
                foo = reader1("Expr1").ToString
            End If
        End If
        reader1.Close()
        con.Close()                                                             ' Closing data base connection
        reader1.Dispose()
        command.Dispose()
        Return foo
    End Function
    ''' <summary>
    ''' Month version of GetTodaySalesTotal. Both bounds are inclusive and come from mForm and mTo,
    ''' not from the caller.
    ''' </summary>
    Public Function GetSalesTotalInRange(ByVal foo As Decimal) As Decimal            'Get month sales
        con.Open()                                                              ' Connection opening
        Dim query As String = "Select Sum(TotalAmount) as Expr1 from SaleInvoices where " _
        & "TranDate >= @From and TranDate <= @To " _
        & "and Deleted = 0"
        Dim command As New SqlCeCommand(query, con)                                 ' Passing query to sqlcecommand
        command.Parameters.AddWithValue("From", mForm)
        command.Parameters.AddWithValue("To", mTo)
        Dim reader1 As SqlCeDataReader = command.ExecuteReader()
        If reader1.Read() Then
            If Not reader1("Expr1") Is DBNull.Value Then                          ' Checking not equal to null value
                foo = CDec(reader1("Expr1"))
            End If
        End If
        reader1.Close()
        con.Close()                                                             ' Closing data base connection
        reader1.Dispose()
        command.Dispose()
        Return foo
    End Function
    ''' <summary>
    ''' Month counterpart of GetTodayCashReceipts over the same inclusive mForm to mTo range.
    ''' </summary>
    Public Function GetCashReceiptsInRange(ByVal foo As Decimal) As Decimal            'Get month cach received from clients
        con.Open()                                                              ' Connection opening
        Dim query As String = "Select SUM(Amount) as Expr1 from PaymentRegister where " _
        & "(AccountType = 'CLIENT' OR AccountType = 'SALE') and PaymentMode = 'Cash' and " _
        & "TranDate >= @From and TranDate <= @To and Deleted = 0"
        Dim command As New SqlCeCommand(query, con)                                 ' Passing query to sqlcecommand
        command.Parameters.AddWithValue("From", mForm)
        command.Parameters.AddWithValue("To", mTo)
        Dim reader1 As SqlCeDataReader = command.ExecuteReader()
        If reader1.Read() Then
            If Not reader1("Expr1") Is DBNull.Value Then                          ' Checking not equal to null value
                foo = CDec(reader1("Expr1"))
            End If
        End If
        reader1.Close()
        con.Close()                                                             ' Closing data base connection
        reader1.Dispose()
        command.Dispose()
        Return foo
    End Function
    ''' <summary>
    ''' Month counterpart of GetTodayClientReceipts: all payment modes, CLIENT and SALE accounts.
    ''' </summary>
    Public Function GetClientReceiptsInRange(ByVal foo As Decimal) As Decimal            'Get month recieved from clients
        con.Open()                                                              ' Connection opening
        Dim query As String = "Select SUM(Amount) as Expr1 from PaymentRegister where " _
        & "(AccountType = 'CLIENT' OR AccountType = 'SALE') and " _
        & "TranDate >= @From and TranDate <= @To and Deleted = 0"
        Dim command As New SqlCeCommand(query, con)                                 ' Passing query to sqlcecommand
        command.Parameters.AddWithValue("From", mForm)
        command.Parameters.AddWithValue("To", mTo)
        Dim reader1 As SqlCeDataReader = command.ExecuteReader()
        If reader1.Read() Then
            If Not reader1("Expr1") Is DBNull.Value Then                          ' Checking not equal to null value
                foo = CDec(reader1("Expr1"))
            End If
        End If
        reader1.Close()
        con.Close()                                                             ' Closing data base connection
        reader1.Dispose()
        command.Dispose()
        Return foo
    End Function
    ''' <summary>
    ''' Month counterpart of GetTodayClientPayments, limited to CLIENT accounts.
    ''' </summary>
    Public Function GetClientPaymentsInRange(ByVal foo As Decimal) As Decimal            'Get month advance payments
        con.Open()                                                              ' Connection opening
        Dim query As String = "Select SUM(Amount) as Expr1 from PaymentRegister where " _
        & "AccountType = 'CLIENT' and " _
        & "TranDate >= @From and TranDate <= @To and Deleted = 0"
        Dim command As New SqlCeCommand(query, con)                                 ' Passing query to sqlcecommand
        command.Parameters.AddWithValue("From", mForm)
        command.Parameters.AddWithValue("To", mTo)
        Dim reader1 As SqlCeDataReader = command.ExecuteReader()
        If reader1.Read() Then
            If Not reader1("Expr1") Is DBNull.Value Then                          ' Checking not equal to null value
                foo = CDec(reader1("Expr1"))
            End If
        End If
        reader1.Close()
        con.Close()                                                             ' Closing data base connection
        reader1.Dispose()
        command.Dispose()
        Return foo
    End Function
    ''' <summary>
    ''' Month counterpart of GetTodayPurchaseTotal, applying the inclusive range to PurchaseDate.
    ''' </summary>
    Public Function GetPurchaseTotalInRange(ByVal foo As Decimal) As Decimal            'Get month purchases
        con.Open()                                                              ' Connection opening
        Dim query As String = "Select SUM(TotalAmount) as Expr1 from ProductPurchases where " _
        & "PurchaseDate >= @From and PurchaseDate <= @To " _
        & "and Deleted = 0"
        Dim command As New SqlCeCommand(query, con)                                 ' Passing query to sqlcecommand
        command.Parameters.AddWithValue("From", mForm)
        command.Parameters.AddWithValue("To", mTo)
        Dim reader1 As SqlCeDataReader = command.ExecuteReader()
        If reader1.Read() Then
            If Not reader1("Expr1") Is DBNull.Value Then                          ' Checking not equal to null value
                foo = CDec(reader1("Expr1"))
            End If
        End If
        reader1.Close()
        con.Close()                                                             ' Closing data base connection
        reader1.Dispose()
        command.Dispose()
        Return foo
    End Function
    ''' <summary>
    ''' Month counterpart of GetTodayExpenseTotal over the inclusive mForm to mTo range.
    ''' </summary>
    Public Function GetExpenseTotalInRange(ByVal foo As Decimal) As Decimal            'Get month expenses
        con.Open()                                                              ' Connection opening
        Dim query As String = "Select SUM(Amount) as Expr1 from ExpenseRegister where " _
        & "TranDate >= @From and TranDate <= @To and Deleted = 0"
        Dim command As New SqlCeCommand(query, con)                                 ' Passing query to sqlcecommand
        command.Parameters.AddWithValue("From", mForm)
        command.Parameters.AddWithValue("To", mTo)
        Dim reader1 As SqlCeDataReader = command.ExecuteReader()
        If reader1.Read() Then
            If Not reader1("Expr1") Is DBNull.Value Then                          ' Checking not equal to null value
                foo = CDec(reader1("Expr1"))
            End If
        End If
        reader1.Close()
        con.Close()                                                             ' Closing data base connection
        reader1.Dispose()
        command.Dispose()
        Return foo
    End Function
    ''' <summary>
    ''' Finds the client by exact full name and mobile number, then returns as text the sale price
    ''' from that client's newest non-deleted invoice line for the item. Returns an empty string
    ''' when the client or any such line is missing. Both queries run on the shared connection,
    ''' which is opened once here.
    ''' </summary>
    Public Function FindLastSalePrice(ByVal fullName As String, ByVal mobile As String, ByVal itemId As String) As String
        ' Getting client ID

        Dim clientId As String = String.Empty

        con.Open()                                                              ' Connection opening
        Dim query As String = "Select ClientId from ClientRegister where " _
        & "FullName = @FullName and MobileNo = @Mobile and Deleted = 0"
        Dim command As New SqlCeCommand(query, con)                                 ' Passing query to sqlcecommand
        Dim sque1 As SqlCeCommand = Nothing
        Try
        command.Parameters.AddWithValue("FullName", fullName)
        command.Parameters.AddWithValue("Mobile", mobile)
        Dim reader1 As SqlCeDataReader = command.ExecuteReader()
        ' Only the first row read is used. The query has no ORDER BY, so if several clients share
        ' a name and mobile, the query does not fix which one is chosen.
        If reader1.Read() Then
            If Not reader1("ClientId") Is DBNull.Value Then                          ' Checking not equal to null value
                clientId = reader1("ClientId").ToString
            Else
                reader1.Close()
                con.Close()                                                             ' Closing data base connection

                ' Returning from inside Try still runs Finally, which disposes command and closes
                ' con again.
                Return ""
            End If
        Else
            reader1.Close()
            con.Close()                                                             ' Closing data base connection
            Return ""
        End If
        ' The first reader is closed before reader1 is reassigned to the second query's reader.
        reader1.Close()

        ' Getting Sale price
        Dim salePrice As String = String.Empty

        ' Joins invoice lines to their invoices and keeps lines for this item on non-deleted
        ' invoices of this client's CLIENT account. It then takes the line with the highest SP.ID,
        ' so lines with IDs 40 and 57 give the price from 57.
        query = "Select Top 1 SP.SalePrice from SaleInvoiceParticulars SP, SaleInvoices S where S.Id = SP.InvTranId" _
            & " and SP.ItemId = @ItemId and AccountType = 'CLIENT' and AccountId = @AccountId" _
            & " and SP.Deleted = 0 and S.Deleted = 0 ORDER BY SP.ID DESC"

        ' sque1 is declared before Try so that Finally can dispose it when it was created and skip
        ' it when an early return came first.
        sque1 = New SqlCeCommand(query, con)                                    ' Passing query to sqlcecommand

        sque1.Parameters.AddWithValue("ItemId", itemId)
        sque1.Parameters.AddWithValue("AccountId", clientId)

        reader1 = sque1.ExecuteReader()
        If reader1.Read() Then
            If Not reader1("SalePrice") Is DBNull.Value Then                          ' Checking not equal to null value
                salePrice = reader1("SalePrice").ToString
            Else
                reader1.Close()
                con.Close()                                                             ' Closing data base connection
                Return ""
            End If
        Else
            reader1.Close()
            con.Close()                                                             ' Closing data base connection
            Return ""
        End If

        reader1.Close()

        con.Close()                                                             ' Closing data base connection

        Return salePrice
        Finally
            If sque1 IsNot Nothing Then sque1.Dispose()
            command.Dispose()
            con.Close()
        End Try
    End Function
End Module
