' Works out account balances for reports from a SQL Server Compact database, returning a DataTable
' of named amounts or, for cash, a single Decimal. The bank and cash methods share one scheme:
' they sum each register for the account strictly before FromDate into an opening figure, load the
' in-range rows once, then walk the range a day at a time. On each day they pick that day's rows
' out of the loaded tables with Select and Compute, add them to running totals, and finally
' combine those totals with the opening figure. The client, employee and supplier lists leave the
' arithmetic to BillingData.GetAccountBalance and only sort each result into an "L" or "A" row.
' The asset list totals register rows for each asset itself. Every method runs its commands on the
' shared connection field.
Imports System.Data.SqlServerCe

Public Class AccountBalanceReports
    ''' <summary>
    ''' Every method here opens this one shared connection when it starts and closes it before it
    ''' returns. Calls must therefore not overlap, because opening a connection that is already open
    ''' throws.
    ''' </summary>
    Shared con As New SqlCeConnection(BillingData.GetConnectionString())
    ''' <summary>
    ''' Filled from the same BillingData call as con's connection string when the class's shared
    ''' fields are first set up. The methods below run their commands on con.
    ''' </summary>
    Shared constr As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' For Daily Operations 
    ''' </summary>
    Friend Shared Function BuildBankBalances(ByVal FromDate As DateTime, ByVal ToDate As DateTime) As DataTable
        ' Each result row pairs a bank's AccountName with its closing balance through ToDate. Rows
        ' follow BankMaster Id order because they are added inside the loop over dt.
        Dim tblFinal As New DataTable
        tblFinal.Columns.Add("AcName", GetType(String))
        tblFinal.Columns.Add("Amount", GetType(Decimal))
        ' Open is called before the Try, so an exception raised by Open itself bypasses the Catch
        ' below and reaches the caller directly.
        con.Open()
        Try
            Dim dt As New DataTable
            ' Deleted banks are skipped entirely, so payments still recorded against their names
            ' are never counted in this report.
            Dim query As String = "SELECT AccountName, Id from BankMaster where Deleted = 0 Order By Id ASC"
            Using cmdFetch As New SqlCeCommand(query, con)
                Using da As New SqlCeDataAdapter(cmdFetch)
                    da.Fill(dt)
                End Using
            End Using
            ' With no bank rows, the empty table, columns included, is returned after closing the
            ' connection.
            If dt.Rows.Count <= 0 Then
                con.Close()
                Return tblFinal
            End If
            ' Each bank account gets its own full set of queries and its own day loop, so the work
            ' grows with both the number of accounts and the number of days.
            Dim StartDate As DateTime = FromDate
            ' Each bank row drives one full pass: the period and opening queries, the opening
            ' figure, the day walk and at most one output row.
            For Each dr As DataRow In dt.Rows
                ' Restoring FromDate must come before the queries below, which all bind FromDate.
                ' Without it, every account after the first would be queried from the day after
                ' ToDate, the value the previous day loop left behind.
                FromDate = StartDate
                ' Declared inside the For Each, so each bank's opening sums start from zero rather
                ' than inheriting the previous bank's figures.
                Dim OpenBalance As Decimal = 0
                Dim OpenSale As Decimal = 0
                Dim OpenSaleReturn As Decimal = 0
                Dim OpenClientRecieved As Decimal = 0
                Dim OpenPurchase As Decimal = 0
                Dim OpenPurchaseReturn As Decimal = 0
                Dim OpenPaymentToSupp As Decimal = 0
                Dim OpenExpense As Decimal = 0
                Dim OpenClientReceipt As Decimal = 0
                Dim OpenPaymentToSupplier As Decimal = 0
                ' Despite their names, OpenPaymentToBank later receives this bank's debit
                ' adjustments and OpenRecBank its credit adjustments, both summed from
                ' AccountAdjustments before FromDate.
                Dim OpenPaymentToBank As Decimal = 0
                Dim OpenRecBank As Decimal = 0
                Dim OpenAssetSale As Decimal = 0
                Dim OpenTaxed As Decimal = 0
                Dim OpenLoan As Decimal = 0
                ' All of this account's payment rows in the range are loaded once. The per-day
                ' loop then slices them with Compute and Select instead of querying again.
                query = "SELECT * from PaymentRegister WHERE TranDate >= @FromDate and TranDate <= @ToDate and PaymentMode = @Mode and Deleted = 0"
                Dim dtTran1 As New DataTable
                Using cmdFetchJE As New SqlCeCommand(query, con)
                    ' The range bounds are DateTime comparisons, inclusive at both ends, so a
                    ' ToDate carrying a time of day also leaves out rows later than that time on
                    ' the same date.
                    cmdFetchJE.Parameters.AddWithValue("FromDate", FromDate)
                    cmdFetchJE.Parameters.AddWithValue("ToDate", ToDate)
                    ' Each bank is tied to its transactions only through this text.
                    ' PaymentRegister.PaymentMode must equal BankMaster.AccountName exactly, and
                    ' the same holds for PayMode in the other registers read below.
                    cmdFetchJE.Parameters.AddWithValue("Mode", dr("AccountName").ToString)
                    Using da As New SqlCeDataAdapter(cmdFetchJE)
                        da.Fill(dtTran1)
                    End Using
                End Using
                ' For bank accounts, adjustments keep the account name in AccountId. The name, not
                ' BankMaster.Id, is passed here and in both opening adjustment sums.
                query = "SELECT AdjAmt, Remarks, AdjDate, AdjType from AccountAdjustments WHERE (AdjType = @AdjType1 OR AdjType = @AdjType2) and AccountType = @Type and AccountId = @AccountId and AdjDate >= @FromDate and AdjDate <= @ToDate and Deleted = 0"
                Dim dtAdj1 As New DataTable
                Using cmdFetchJE As New SqlCeCommand(query, con)
                    ' AccountType 'BANK' keeps these rows apart from the Cash account's
                    ' adjustments, which the cash method reads with AccountType 'CASH'.
                    cmdFetchJE.Parameters.AddWithValue("Type", "BANK")
                    cmdFetchJE.Parameters.AddWithValue("AccountId", dr("AccountName").ToString)
                    cmdFetchJE.Parameters.AddWithValue("FromDate", FromDate)
                    cmdFetchJE.Parameters.AddWithValue("ToDate", ToDate)
                    cmdFetchJE.Parameters.AddWithValue("AdjType1", "Credit Amount")
                    cmdFetchJE.Parameters.AddWithValue("AdjType2", "Debit Amount")
                    Using da As New SqlCeDataAdapter(cmdFetchJE)
                        da.Fill(dtAdj1)
                    End Using
                End Using
                ' An inner join on SupplierRegister, so a payment whose supplier row is missing is
                ' not loaded. The mode filter is applied here, which is why the per-day supplier
                ' Select filters only on date and return flag.
                query = "Select S.CompanyName, P.Amount, P.AccountType, P.TranDate, P.PReturnId from PaymentRegister P, SupplierRegister S WHERE S.Id = P.AccountId And P.AccountType = @Type And P.PaymentMode = @Mode And P.TranDate >= @FromDate and P.TranDate <= @ToDate And P.Deleted = 0"
                Dim dtSupp As New DataTable
                Using cmdFetchJE As New SqlCeCommand(query, con)
                    cmdFetchJE.Parameters.AddWithValue("Type", "SUPPLIER")
                    cmdFetchJE.Parameters.AddWithValue("Mode", dr("AccountName").ToString)
                    cmdFetchJE.Parameters.AddWithValue("FromDate", FromDate)
                    cmdFetchJE.Parameters.AddWithValue("ToDate", ToDate)
                    Using da As New SqlCeDataAdapter(cmdFetchJE)
                        da.Fill(dtSupp)
                    End Using
                End Using
                ' The inner join on ExpenseMaster drops an expense whose Type has no master row.
                ' The opening expense sum further down reads ExpenseRegister alone and still
                ' counts such a row.
                query = "SELECT E.ExpenseName, ER.Amount, ER.TranDate from ExpenseRegister ER, ExpenseMaster E WHERE E.Id = ER.Type and ER.PayMode = @Mode and ER.TranDate >= @FromDate and ER.TranDate <= @ToDate and ER.Deleted = 0"
                Dim dtExp As New DataTable
                Using cmdFetchJE As New SqlCeCommand(query, con)
                    cmdFetchJE.Parameters.AddWithValue("Mode", dr("AccountName").ToString)
                    cmdFetchJE.Parameters.AddWithValue("FromDate", FromDate)
                    cmdFetchJE.Parameters.AddWithValue("ToDate", ToDate)
                    Using da As New SqlCeDataAdapter(cmdFetchJE)
                        da.Fill(dtExp)
                    End Using
                End Using
                ' CONVERT style 101 turns TranDate into mm/dd/yyyy text. The per-day Select below
                ' then compares it as a quoted string against the padded date built in the loop.
                ' The capital, income, asset, tax and loan tables all rely on this conversion;
                ' without it the string match finds no rows.
                query = "SELECT CONVERT(NVARCHAR(10), TranDate, 101) AS TranDate, CapitalAcName, TranType, Amount, PayMode, Remarks from CapitalAcRegister WHERE (TranType = 'Capital Introduced' OR TranType = 'Drawings') and TranDate >= @FromDate and TranDate <= @ToDate and PayMode = @Mode"
                ' dtCapital holds both capital introduced and drawings for this account; the day
                ' loop separates them by TranType and gives them opposite signs.
                Dim dtCapital As New DataTable
                Using cmdFetchJE As New SqlCeCommand(query, con)
                    cmdFetchJE.Parameters.AddWithValue("Mode", dr("AccountName").ToString)
                    cmdFetchJE.Parameters.AddWithValue("FromDate", FromDate)
                    cmdFetchJE.Parameters.AddWithValue("ToDate", ToDate)
                    Using da As New SqlCeDataAdapter(cmdFetchJE)
                        da.Fill(dtCapital)
                    End Using
                End Using
                ' Every other-income row paid into this account is loaded, whatever its
                ' IncomeAcName, and the day loop adds all of them as inflow.
                query = "SELECT CONVERT(NVARCHAR(10), TranDate, 101) AS TranDate, IncomeAcName, CustomerName, PayMode, Amount, Remarks from OtherIncomeAcRegister WHERE TranDate >= @FromDate and TranDate <= @ToDate and PayMode = @Mode"
                Dim dtInc As New DataTable
                Using cmdFetchJE As New SqlCeCommand(query, con)
                    cmdFetchJE.Parameters.AddWithValue("Mode", dr("AccountName").ToString)
                    cmdFetchJE.Parameters.AddWithValue("FromDate", FromDate)
                    cmdFetchJE.Parameters.AddWithValue("ToDate", ToDate)
                    Using da As New SqlCeDataAdapter(cmdFetchJE)
                        da.Fill(dtInc)
                    End Using
                End Using
                ' All asset TranTypes are loaded, but the day loop picks only rows with TranType
                ' 'Sale'. This matches the opening query, which sums only sales.
                query = "SELECT CONVERT(NVARCHAR(10), TranDate, 101) AS TranDate, AssetAcName, TranType, FullName, PayMode, Amount from AssetRegister WHERE TranDate >= @FromDate and TranDate <= @ToDate and PayMode = @Mode"
                Dim dtAsset As New DataTable
                Using cmdFetchJE As New SqlCeCommand(query, con)
                    cmdFetchJE.Parameters.AddWithValue("Mode", dr("AccountName").ToString)
                    cmdFetchJE.Parameters.AddWithValue("FromDate", FromDate)
                    cmdFetchJE.Parameters.AddWithValue("ToDate", ToDate)
                    Using da As New SqlCeDataAdapter(cmdFetchJE)
                        da.Fill(dtAsset)
                    End Using
                End Using
                ' Only the Amount column enters the balance, so a tax payment reduces the account
                ' by that full figure whatever its split into the separate tax columns.
                query = "SELECT CONVERT(NVARCHAR(10), TranDate, 101) AS TranDate, TaxAcName, PayMode, Amount, CGSTAmt, IGSTAmt, SGSTAmt from TaxPayRegister WHERE TranDate >= @FromDate and TranDate <= @ToDate and PayMode = @Mode"
                Dim dtTax As New DataTable
                Using cmdFetchJE As New SqlCeCommand(query, con)
                    cmdFetchJE.Parameters.AddWithValue("Mode", dr("AccountName").ToString)
                    cmdFetchJE.Parameters.AddWithValue("FromDate", FromDate)
                    cmdFetchJE.Parameters.AddWithValue("ToDate", ToDate)
                    Using da As New SqlCeDataAdapter(cmdFetchJE)
                        da.Fill(dtTax)
                    End Using
                End Using
                ' Loan rows carry their value in TotalAmt rather than Amount. The day loop splits
                ' them by TranType into money received and money paid.
                query = "SELECT CONVERT(NVARCHAR(10), TranDate, 101) AS TranDate, LoanAcName, PayMode, TotalAmt, TranType, Description from LoanAcRegister WHERE TranDate >= @FromDate and TranDate <= @ToDate and PayMode = @Mode"
                Dim dtLoan As New DataTable
                Using cmdFetchJE As New SqlCeCommand(query, con)
                    cmdFetchJE.Parameters.AddWithValue("Mode", dr("AccountName").ToString)
                    cmdFetchJE.Parameters.AddWithValue("FromDate", FromDate)
                    cmdFetchJE.Parameters.AddWithValue("ToDate", ToDate)
                    Using da As New SqlCeDataAdapter(cmdFetchJE)
                        da.Fill(dtLoan)
                    End Using
                End Using
                ' The opening balance is looked up again by AccountName, not by the Id already
                ' read. A "Dr" balance is stored negated; for example, 500 Dr becomes -500. Any
                ' other BalanceType is taken as a positive amount. A null BalanceType leaves the
                ' opening at 0 even when an amount is stored.
                query = "SELECT OpeningBalance, BalanceType from BankMaster WHERE AccountName = @AccountName and Deleted = 0"
                Using cmd1 As New SqlCeCommand(query, con)
                    ' Only the first matching row is read. If two non-deleted banks share a name,
                    ' whichever row the reader returns first supplies the opening balance for
                    ' both.
                    cmd1.Parameters.AddWithValue("AccountName", dr("AccountName").ToString)
                    Using reader As SqlCeDataReader = cmd1.ExecuteReader
                        If reader.Read Then
                            ' A reader with no row leaves OpenBalance at 0, the same as a null
                            ' amount.
                            If reader("BalanceType") IsNot DBNull.Value Then
                                If reader("BalanceType").ToString = "Dr" Then
                                    If reader("OpeningBalance") IsNot DBNull.Value Then
                                        ' Val returns a Double, which is converted implicitly to
                                        ' the Decimal OpenBalance on assignment.
                                        OpenBalance = Val(reader("OpeningBalance")) * -1
                                    Else
                                        OpenBalance = 0
                                    End If
                                Else
                                    If reader("OpeningBalance") IsNot DBNull.Value Then
                                        OpenBalance = Val(reader("OpeningBalance"))
                                    Else
                                        OpenBalance = 0
                                    End If
                                End If
                            End If
                        Else
                            reader.Close()
                        End If
                    End Using
                End Using
                ' Every opening sum uses TranDate < FromDate, strictly before, while the period
                ' tables use >= FromDate and <= ToDate, so no day is counted twice. SUM over no
                ' rows gives NULL, which leaves the variable at 0.
                query = "SELECT Sum(Amount) as Expr1 from PaymentRegister WHERE AccountType = @Type and PaymentMode = @Mode and TranDate < @FromDate and Deleted = 0"
                ' Each opening query below returns a single row with one column, Expr1.
                ' reader.Read is therefore true once, and its value is copied into the matching
                ' Open variable.
                Using cmd1 As New SqlCeCommand(query, con)
                    cmd1.Parameters.AddWithValue("Type", "SALE")
                    cmd1.Parameters.AddWithValue("Mode", dr("AccountName").ToString)
                    cmd1.Parameters.AddWithValue("FromDate", FromDate)
                    Using reader As SqlCeDataReader = cmd1.ExecuteReader
                        If reader.Read Then
                            If reader("Expr1") IsNot DBNull.Value Then
                                ' The summed value is assigned straight to the Decimal through
                                ' implicit conversion, whereas the adjustment, capital, income,
                                ' asset, tax and loan sums further down go through Val first.
                                OpenSale = reader("Expr1")
                            End If
                        Else
                            reader.Close()
                        End If
                    End Using
                End Using
                ' The SALE RETURN opening sum also requires ReturnTranId to be set; @TodayDate is
                ' bound to FromDate, so this is still a strict before-FromDate sum.
                query = "SELECT Sum(Amount) as Expr1 from PaymentRegister WHERE AccountType = @Type and PaymentMode = @Mode and TranDate < @TodayDate and Deleted = 0 and ReturnTranId IS NOT NULL"
                Using cmd1 As New SqlCeCommand(query, con)
                    cmd1.Parameters.AddWithValue("Type", "SALE RETURN")
                    cmd1.Parameters.AddWithValue("Mode", dr("AccountName").ToString)
                    cmd1.Parameters.AddWithValue("TodayDate", FromDate)
                    Using reader As SqlCeDataReader = cmd1.ExecuteReader
                        If reader.Read Then
                            If reader("Expr1") IsNot DBNull.Value Then
                                OpenSaleReturn = reader("Expr1")
                            End If
                        Else
                            reader.Close()
                        End If
                    End Using
                End Using
                ' Only CLIENT rows without a ReturnTranId count as money received from clients.
                query = "SELECT Sum(Amount) as Expr1 from PaymentRegister WHERE AccountType = @Type and PaymentMode = @Mode and TranDate < @FromDate and Deleted = 0 and ReturnTranId IS NULL"
                Using cmd1 As New SqlCeCommand(query, con)
                    cmd1.Parameters.AddWithValue("Type", "CLIENT")
                    cmd1.Parameters.AddWithValue("Mode", dr("AccountName").ToString)
                    cmd1.Parameters.AddWithValue("FromDate", FromDate)
                    Using reader As SqlCeDataReader = cmd1.ExecuteReader
                        If reader.Read Then
                            If reader("Expr1") IsNot DBNull.Value Then
                                OpenClientRecieved = reader("Expr1")
                            End If
                        Else
                            reader.Close()
                        End If
                    End Using
                End Using
                ' CLIENT rows with a ReturnTranId are refunds, so they are added to OpenSaleReturn
                ' and subtracted, not counted as receipts.
                query = "SELECT Sum(Amount) as Expr1 from PaymentRegister WHERE AccountType = @Type and PaymentMode = @Mode and TranDate < @TodayDate and Deleted = 0 and ReturnTranId IS NOT NULL"
                Using cmd1 As New SqlCeCommand(query, con)
                    cmd1.Parameters.AddWithValue("Type", "CLIENT")
                    cmd1.Parameters.AddWithValue("Mode", dr("AccountName").ToString)
                    cmd1.Parameters.AddWithValue("TodayDate", FromDate)
                    Using reader As SqlCeDataReader = cmd1.ExecuteReader
                        If reader.Read Then
                            If reader("Expr1") IsNot DBNull.Value Then
                                OpenSaleReturn += reader("Expr1")
                            End If
                        Else
                            reader.Close()
                        End If
                    End Using
                End Using
                ' A supplier payment with no PReturnId is money paid out; one with a PReturnId,
                ' read below, is a purchase return paid back in.
                query = "SELECT Sum(Amount) as Expr1 from PaymentRegister WHERE AccountType = @Type and PaymentMode = @Mode and TranDate < @FromDate and Deleted = 0 and PReturnId IS NULL"
                Using cmd1 As New SqlCeCommand(query, con)
                    cmd1.Parameters.AddWithValue("Type", "SUPPLIER")
                    cmd1.Parameters.AddWithValue("Mode", dr("AccountName").ToString)
                    cmd1.Parameters.AddWithValue("FromDate", FromDate)
                    Using reader As SqlCeDataReader = cmd1.ExecuteReader
                        If reader.Read Then
                            If reader("Expr1") IsNot DBNull.Value Then
                                OpenPurchase = reader("Expr1")
                            End If
                        Else
                            reader.Close()
                        End If
                    End Using
                End Using
                ' NOT PReturnId IS NULL is the complement of the previous query's test, so each
                ' non-deleted supplier payment before FromDate lands in exactly one of
                ' OpenPurchase and OpenPurchaseReturn.
                query = "SELECT Sum(Amount) as Expr1 from PaymentRegister WHERE AccountType = @Type and PaymentMode = @Mode and TranDate < @FromDate and Deleted = 0 and NOT PReturnId IS NULL"
                Using cmd1 As New SqlCeCommand(query, con)
                    cmd1.Parameters.AddWithValue("Type", "SUPPLIER")
                    cmd1.Parameters.AddWithValue("Mode", dr("AccountName").ToString)
                    cmd1.Parameters.AddWithValue("FromDate", FromDate)
                    Using reader As SqlCeDataReader = cmd1.ExecuteReader
                        If reader.Read Then
                            If reader("Expr1") IsNot DBNull.Value Then
                                OpenPurchaseReturn = reader("Expr1")
                            End If
                        Else
                            reader.Close()
                        End If
                    End Using
                End Using
                ' EMPLOYEE payments go into OpenPaymentToSupp despite the name and are subtracted
                ' at the opening total.
                query = "SELECT Sum(Amount) as Expr1 from PaymentRegister WHERE AccountType = @Type and PaymentMode = @Mode and TranDate < @FromDate and Deleted = 0"
                Using cmd1 As New SqlCeCommand(query, con)
                    cmd1.Parameters.AddWithValue("Type", "EMPLOYEE")
                    cmd1.Parameters.AddWithValue("Mode", dr("AccountName").ToString)
                    cmd1.Parameters.AddWithValue("FromDate", FromDate)
                    Using reader As SqlCeDataReader = cmd1.ExecuteReader
                        If reader.Read Then
                            If reader("Expr1") IsNot DBNull.Value Then
                                OpenPaymentToSupp = reader("Expr1")
                            End If
                        Else
                            reader.Close()
                        End If
                    End Using
                End Using
                ' ExpenseRegister names the account in PayMode rather than PaymentMode. This sum
                ' has no AccountType test, so every non-deleted expense paid from this bank before
                ' FromDate counts.
                query = "SELECT Sum(Amount) as Expr1 from ExpenseRegister WHERE PayMode = @Mode and TranDate < @FromDate and Deleted = 0"
                Using cmd1 As New SqlCeCommand(query, con)
                    cmd1.Parameters.AddWithValue("Mode", dr("AccountName").ToString)
                    cmd1.Parameters.AddWithValue("FromDate", FromDate)
                    Using reader As SqlCeDataReader = cmd1.ExecuteReader
                        If reader.Read Then
                            If reader("Expr1") IsNot DBNull.Value Then
                                OpenExpense = reader("Expr1")
                            End If
                        Else
                            reader.Close()
                        End If
                    End Using
                End Using
                '==========ADJUSTMENTS==============
                query = "SELECT Sum(AdjAmt) as Expr1 from AccountAdjustments WHERE AdjType = @AdjType and AccountType = @Type and AccountId = @AccountId and AdjDate < @TodayDate and Deleted = 0"
                ' @TodayDate is bound to FromDate, so only adjustments dated before the period
                ' reach the opening figure. Those inside it are picked from dtAdj1 in the day
                ' loop.
                Using cmd1 As New SqlCeCommand(query, con)
                    cmd1.Parameters.AddWithValue("Type", "BANK")
                    cmd1.Parameters.AddWithValue("AccountId", dr("AccountName").ToString)
                    cmd1.Parameters.AddWithValue("TodayDate", FromDate)
                    cmd1.Parameters.AddWithValue("AdjType", "Debit Amount")
                    Using reader As SqlCeDataReader = cmd1.ExecuteReader
                        If reader.Read Then
                            If reader("Expr1") IsNot DBNull.Value Then
                                OpenPaymentToBank += Val(reader("Expr1"))
                            End If
                        Else
                            reader.Close()
                        End If
                    End Using
                End Using
                ' This is the same statement again with AdjType bound to 'Credit Amount'. Running
                ' it separately keeps the two kinds apart, since debits are subtracted and credits
                ' added at the opening total.
                query = "SELECT Sum(AdjAmt) as Expr1 from AccountAdjustments WHERE AdjType = @AdjType and AccountType = @Type and AccountId = @AccountId and AdjDate < @TodayDate and Deleted = 0"
                Using cmd1 As New SqlCeCommand(query, con)
                    cmd1.Parameters.AddWithValue("Type", "BANK")
                    cmd1.Parameters.AddWithValue("AccountId", dr("AccountName").ToString)
                    cmd1.Parameters.AddWithValue("TodayDate", FromDate)
                    cmd1.Parameters.AddWithValue("AdjType", "Credit Amount")
                    Using reader As SqlCeDataReader = cmd1.ExecuteReader
                        If reader.Read Then
                            If reader("Expr1") IsNot DBNull.Value Then
                                OpenRecBank += Val(reader("Expr1"))
                            End If
                        Else
                            reader.Close()
                        End If
                    End Using
                End Using
                ' Capital introduced and drawings are netted into OpenClientReceipt, which is then
                ' added once at the opening total.
                query = "SELECT Sum(Amount) as Expr1 from CapitalAcRegister WHERE PayMode = @Mode and TranType = 'Capital Introduced' and TranDate < @TodayDate"
                ' CapitalAcRegister is read with no Deleted test, unlike PaymentRegister, so every
                ' stored capital row for this account before FromDate counts toward the opening
                ' figure.
                Using cmd1 As New SqlCeCommand(query, con)
                    cmd1.Parameters.AddWithValue("TodayDate", FromDate)
                    cmd1.Parameters.AddWithValue("Mode", dr("AccountName").ToString)
                    Using reader As SqlCeDataReader = cmd1.ExecuteReader
                        If reader.Read Then
                            If reader("Expr1") IsNot DBNull.Value Then
                                OpenClientReceipt = Val(reader("Expr1"))
                            End If
                        Else
                            reader.Close()
                        End If
                    End Using
                End Using
                ' Drawings are taken off the capital sum rather than kept separately. For example,
                ' 800 introduced and 300 drawn leave OpenClientReceipt at 500; with drawings alone
                ' it goes negative.
                query = "SELECT Sum(Amount) as Expr1 from CapitalAcRegister WHERE PayMode = @Mode and TranType = 'Drawings' and TranDate < @TodayDate"
                Using cmd1 As New SqlCeCommand(query, con)
                    cmd1.Parameters.AddWithValue("TodayDate", FromDate)
                    cmd1.Parameters.AddWithValue("Mode", dr("AccountName").ToString)
                    Using reader As SqlCeDataReader = cmd1.ExecuteReader
                        If reader.Read Then
                            If reader("Expr1") IsNot DBNull.Value Then
                                OpenClientReceipt = OpenClientReceipt - Val(reader("Expr1"))
                            End If
                        Else
                            reader.Close()
                        End If
                    End Using
                End Using
                ' Other income before FromDate lands in OpenPaymentToSupplier despite the name and
                ' is added to the balance.
                query = "SELECT Sum(Amount) as Expr1 from OtherIncomeAcRegister WHERE PayMode = @Mode and TranDate < @TodayDate"
                Using cmd1 As New SqlCeCommand(query, con)
                    cmd1.Parameters.AddWithValue("TodayDate", FromDate)
                    cmd1.Parameters.AddWithValue("Mode", dr("AccountName").ToString)
                    Using reader As SqlCeDataReader = cmd1.ExecuteReader
                        If reader.Read Then
                            If reader("Expr1") IsNot DBNull.Value Then
                                OpenPaymentToSupplier = Val(reader("Expr1"))
                            End If
                        Else
                            reader.Close()
                        End If
                    End Using
                End Using
                ' Only asset sales bring money into the account; other asset TranTypes do not
                ' affect it.
                query = "SELECT Sum(Amount) as Expr1 from AssetRegister WHERE TranType = 'Sale' and PayMode = @Mode and TranDate < @TodayDate"
                Using cmd1 As New SqlCeCommand(query, con)
                    cmd1.Parameters.AddWithValue("TodayDate", FromDate)
                    cmd1.Parameters.AddWithValue("Mode", dr("AccountName").ToString)
                    Using reader As SqlCeDataReader = cmd1.ExecuteReader
                        If reader.Read Then
                            If reader("Expr1") IsNot DBNull.Value Then
                                OpenAssetSale = Val(reader("Expr1"))
                            End If
                        Else
                            reader.Close()
                        End If
                    End Using
                End Using
                ' Tax payments before FromDate are collected into OpenTaxed from the full Amount
                ' column, and OpenTaxed is subtracted at the opening total.
                query = "SELECT Sum(Amount) as Expr1 from TaxPayRegister WHERE PayMode = @Mode and TranDate < @TodayDate"
                Using cmd1 As New SqlCeCommand(query, con)
                    cmd1.Parameters.AddWithValue("TodayDate", FromDate)
                    cmd1.Parameters.AddWithValue("Mode", dr("AccountName").ToString)
                    Using reader As SqlCeDataReader = cmd1.ExecuteReader
                        If reader.Read Then
                            If reader("Expr1") IsNot DBNull.Value Then
                                OpenTaxed = Val(reader("Expr1"))
                            End If
                        Else
                            reader.Close()
                        End If
                    End Using
                End Using
                ' Loan opening balances and top-ups are money received into the account, so they
                ' start OpenLoan positive.
                query = "SELECT Sum(TotalAmt) as Expr1 from LoanAcRegister WHERE (TranType = 'Opening Balance' OR TranType = 'Loan Top Up') and PayMode = @Mode and TranDate < @TodayDate"
                Using cmd1 As New SqlCeCommand(query, con)
                    cmd1.Parameters.AddWithValue("TodayDate", FromDate)
                    cmd1.Parameters.AddWithValue("Mode", dr("AccountName").ToString)
                    Using reader As SqlCeDataReader = cmd1.ExecuteReader
                        If reader.Read Then
                            If reader("Expr1") IsNot DBNull.Value Then
                                OpenLoan = Val(reader("Expr1"))
                            End If
                        Else
                            reader.Close()
                        End If
                    End Using
                End Using
                ' These TranType strings must equal the stored text exactly, since a type missing
                ' from this list is not subtracted from the opening figure.
                query = "SELECT Sum(TotalAmt) as Expr1 from LoanAcRegister WHERE (TranType = 'EMI Paid' OR TranType = 'Processing Fee' OR TranType = 'EMI Default Charge' OR TranType = 'Late Payment Charge' OR TranType = 'Processing Charge' OR TranType = 'Verification Charge' OR TranType = 'Prepayment Charge' OR TranType = 'Foreclosure Charge' OR TranType = 'Duplicate Statement Fee') and PayMode = @Mode and TranDate < @TodayDate"
                Using cmd1 As New SqlCeCommand(query, con)
                    cmd1.Parameters.AddWithValue("TodayDate", FromDate)
                    cmd1.Parameters.AddWithValue("Mode", dr("AccountName").ToString)
                    Using reader As SqlCeDataReader = cmd1.ExecuteReader
                        If reader.Read Then
                            If reader("Expr1") IsNot DBNull.Value Then
                                ' For example, 5000 in opening balance and top-ups less 1200 in
                                ' EMIs and charges leaves OpenLoan at 3800. Payments with no
                                ' matching inflow make it negative, which then lowers the opening
                                ' figure.
                                OpenLoan = OpenLoan - Val(reader("Expr1"))
                            End If
                        Else
                            reader.Close()
                        End If
                    End Using
                End Using
                ' Opening figure, made of inflows before FromDate minus outflows before FromDate.
                ' For example, a 1000 credit opening balance plus 300 in sales, minus 200 in
                ' expenses, gives 1100. Capital and loan enter already netted: introduced minus
                ' drawings, and loan in minus loan payments.
                Dim OpeningTotal As Decimal = OpenBalance
                ' Sales and client receipts recorded in PaymentRegister under this bank's name are
                ' both inflows here, each raising the opening figure by its summed Amount.
                OpeningTotal += OpenSale + OpenClientRecieved
                OpeningTotal += OpenRecBank
                OpeningTotal += OpenPurchaseReturn
                OpeningTotal += OpenClientReceipt
                OpeningTotal += OpenPaymentToSupplier
                OpeningTotal += OpenAssetSale
                OpeningTotal += OpenLoan
                OpeningTotal -= OpenTaxed
                OpeningTotal -= OpenPurchase
                OpeningTotal -= OpenExpense
                OpeningTotal -= OpenPaymentToSupp
                OpeningTotal -= OpenSaleReturn
                ' Debit adjustments lower the balance and credit adjustments, held in OpenRecBank,
                ' raise it. The in-period totals below use the same signs.
                OpeningTotal -= OpenPaymentToBank
                ' Day figures such as Sale are reset at the top of each day. The Total
                ' counterparts accumulate over the whole range and, with OpeningTotal, are the
                ' only values used in the closing sum.
                Dim Sale As Decimal = 0
                Dim ClientRecieved As Decimal = 0
                Dim Purchase As Decimal = 0
                Dim PaymentToEmp As Decimal = 0
                Dim Expense As Decimal = 0
                Dim SaleReturn As Decimal = 0
                Dim AdjDebit As Decimal = 0
                Dim AdjCredit As Decimal = 0
                Dim CapitalAmt As Decimal = 0
                Dim OtherIncAmt As Decimal = 0
                Dim AssetAmt As Decimal = 0
                Dim TaxAmt As Decimal = 0
                Dim LoanAmt As Decimal = 0
                Dim TotalSale As Decimal = 0
                Dim TotalClient As Decimal = 0
                Dim TotalPurchase As Decimal = 0
                Dim TotalPurchaseReturn As Decimal = 0
                Dim TotalEmployee As Decimal = 0
                Dim TotalExpense As Decimal = 0
                Dim TotalSaleReturn As Decimal = 0
                Dim TotalAdjCredit As Decimal = 0
                Dim TotalAdjDebit As Decimal = 0
                Dim TotalCapital As Decimal = 0
                Dim TotalOtherInc As Decimal = 0
                Dim TotalAsset As Decimal = 0
                Dim TotalTaxed As Decimal = 0
                Dim TotalLoan As Decimal = 0

                ' TranDate is rebuilt each day as zero-padded mm/dd/yyyy, the same shape CONVERT
                ' style 101 produces. For example, month 3, day 7 becomes "03/07/" followed by the
                ' four-digit year. Without the padding, "3/7/..." would never equal the converted
                ' text.
                Dim TranDate As String = String.Empty
                ' The loop compares full DateTime values, so with both dates at midnight a range
                ' from the 1st to the 3rd runs three passes. When FromDate is after ToDate, the
                ' loop never runs, the period tables are empty, and the closing balance equals the
                ' opening figure.
                While FromDate <= ToDate
                    If FromDate.Month < 10 Then
                        TranDate = "0" & FromDate.Month
                    Else
                        ' Assigning the Integer month to the String relies on implicit conversion;
                        ' months 10 to 12 already have two digits and need no padding.
                        TranDate = FromDate.Month
                    End If
                    If FromDate.Day < 10 Then
                        TranDate = TranDate & "/0" & FromDate.Day & "/" & FromDate.Year
                    Else
                        TranDate = TranDate & "/" & FromDate.Day & "/" & FromDate.Year
                    End If
                    ' Cleared every pass because ClientRecieved, Purchase, Expense, AdjCredit and
                    ' AdjDebit are built with += inside the day's loops. Without the reset they
                    ' would carry the previous day's rows forward.
                    Sale = 0
                    ClientRecieved = 0
                    Purchase = 0
                    PaymentToEmp = 0
                    Expense = 0
                    SaleReturn = 0
                    AdjDebit = 0
                    AdjCredit = 0
                    CapitalAmt = 0
                    OtherIncAmt = 0
                    AssetAmt = 0
                    TaxAmt = 0
                    LoanAmt = 0
                    ' AcName is the escaped form used only inside filter strings; the output row
                    ' below takes the unescaped dr("AccountName").
                    Dim AcName As String = String.Empty
                    ' DataTable filter expressions delimit strings with single quotes, so each
                    ' apostrophe in the account name is doubled. Without that, a name containing '
                    ' would end the literal early and Select would raise a syntax error.
                    If dr("AccountName").ToString.Contains("'") Then
                        AcName = dr("AccountName").ToString
                        AcName = AcName.Replace("'", "''")
                    Else
                        AcName = dr("AccountName").ToString
                    End If
                    '=============CAPITAL INTRODUCED JOURNALENTRY=============
                    For Each tranl As DataRow In dtCapital.Select("TranType = 'Capital Introduced' and PayMode = '" & AcName & "' and TranDate = '" & TranDate & "'")
                        ' The dtCapital query already limited PayMode to this account, so the
                        ' Select mainly picks the day. CapitalAmt holds only the latest row, while
                        ' TotalCapital receives every row's Amount.
                        CapitalAmt = Val(tranl("Amount"))
                        TotalCapital += CapitalAmt
                    Next
                    '==========DRAWINGS JOURNAL ENTRY===========================
                    For Each tranl As DataRow In dtCapital.Select("TranType = 'Drawings' and PayMode = '" & AcName & "' and TranDate = '" & TranDate & "'")
                        ' Drawings are subtracted from TotalCapital itself, so it ends net. With
                        ' 400 introduced and 150 drawn on one day, TotalCapital rises by 250.
                        CapitalAmt = Val(tranl("Amount"))
                        TotalCapital -= CapitalAmt
                    Next
                    '======OTHER INCOME JournalEntry===================
                    For Each inc As DataRow In dtInc.Select("PayMode = '" & AcName & "' and TranDate = '" & TranDate & "'")
                        ' Each other-income row adds its full Amount to TotalOtherInc, which is
                        ' added at the closing total.
                        OtherIncAmt = Val(inc("Amount"))
                        TotalOtherInc += OtherIncAmt
                    Next
                    '=======Asset Sale journal Entry=================
                    For Each asst As DataRow In dtAsset.Select("TranType = 'Sale' and PayMode = '" & AcName & "' and TranDate = '" & TranDate & "'")
                        ' Only TranType 'Sale' is selected, so purchases, appreciation and other
                        ' asset entries never touch the bank balance.
                        AssetAmt = Val(asst("Amount"))
                        TotalAsset += AssetAmt
                    Next
                    '=======PayTax journal Entry=================
                    For Each Tax As DataRow In dtTax.Select("PayMode = '" & AcName & "' and TranDate = '" & TranDate & "'")
                        ' Tax paid on this day is collected into TotalTaxed and subtracted at the
                        ' closing total.
                        TaxAmt = Val(Tax("Amount"))
                        TotalTaxed += TaxAmt
                    Next
                    '=======Open Loan journal Entry=================
                    For Each Loan As DataRow In dtLoan.Select("(TranType = 'Opening Balance' OR TranType = 'Loan Top Up') and PayMode = '" & AcName & "' and TranDate = '" & TranDate & "'")
                        ' Opening balance and top-up rows add TotalAmt. TotalLoan can go negative
                        ' once payments in the range exceed them.
                        LoanAmt = Val(Loan("TotalAmt"))
                        TotalLoan += LoanAmt
                    Next
                    '=======Loan Payments journal Entry=================
                    For Each Loan As DataRow In dtLoan.Select("TranType <> 'Opening Balance' and TranType <> 'Loan Top Up' and PayMode = '" & AcName & "' and TranDate = '" & TranDate & "'")
                        ' This Select treats every TranType other than the two inflow kinds as a
                        ' payment, a wider rule than the fixed list in the opening loan query. A
                        ' TranType outside that list is therefore subtracted inside the period but
                        ' not before it.
                        LoanAmt = Val(Loan("TotalAmt"))
                        TotalLoan -= LoanAmt
                    Next
                    ' dtTran1 comes from SELECT *, so its TranDate stays a DateTime. The filter
                    ' therefore wraps the day in # so DataTable reads it as a date literal, month
                    ' first, unlike the quoted text used for the converted tables. A # literal is
                    ' midnight of that day, so matching relies on TranDate being stored without a
                    ' time of day. Compute gives DBNull when no row matches, and IIf turns that
                    ' into "0", which becomes 0 on assignment to the Decimal. IIf evaluates both
                    ' branches, so the sum is computed twice either way.
                    Sale = IIf(IsDBNull(dtTran1.Compute("SUM(Amount)", "AccountType = 'SALE' and PaymentMode = '" & AcName & "' and TranDate = #" & TranDate & "#")), "0", dtTran1.Compute("SUM(Amount)", "AccountType = 'SALE' and PaymentMode = '" & AcName & "' and TranDate = #" & TranDate & "#"))
                    ' Only a positive daily sum is added, so a day whose rows net below zero
                    ' contributes nothing.
                    If Sale > 0 Then
                        TotalSale += Sale
                    End If

                    ' SALE RETURN rows are matched here with no ReturnTranId test, while the
                    ' opening query for SALE RETURN counts only rows that have a ReturnTranId.
                    SaleReturn = IIf(IsDBNull(dtTran1.Compute("SUM(Amount)", "AccountType = 'SALE RETURN' and PaymentMode = '" & AcName & "' and TranDate = #" & TranDate & "#")), "0", dtTran1.Compute("SUM(Amount)", "AccountType = 'SALE RETURN' and PaymentMode = '" & AcName & "' and TranDate = #" & TranDate & "#"))
                    If SaleReturn > 0 Then
                        TotalSaleReturn += SaleReturn
                    End If
                    Dim ClientAmt As Decimal = 0
                    ' CLIENT rows without a ReturnTranId are receipts; those with one are
                    ' collected below into TotalSaleReturn and subtracted.
                    For Each drclient As DataRow In dtTran1.Select("AccountType = 'CLIENT' and PaymentMode = '" & AcName & "' and TranDate = #" & TranDate & "# and ReturnTranId IS NULL")
                        ' Each receipt row's Amount is added individually through Val, so, unlike
                        ' the positive-only Compute sums, a negative receipt row still reduces
                        ' TotalClient.
                        ClientAmt = Val(drclient("Amount"))
                        TotalClient += ClientAmt
                        ClientRecieved += ClientAmt
                    Next
                    'sale return if any
                    Dim ClientRAmt As Decimal = 0
                    ' For example, a CLIENT row of 120 with a ReturnTranId on this day adds 120 to
                    ' TotalSaleReturn, which is subtracted at the closing total.
                    For Each drclient As DataRow In dtTran1.Select("AccountType = 'CLIENT' and PaymentMode = '" & AcName & "' and TranDate = #" & TranDate & "# and ReturnTranId IS NOT NULL")
                        ClientRAmt = Val(drclient("Amount"))
                        TotalSaleReturn += ClientRAmt
                    Next
                    '====================================================================================================
                    Dim SuppAmt As Decimal = 0
                    ' Supplier payments without a PReturnId are subtracted; those with one, next,
                    ' are added back as purchase returns.
                    For Each drSupp As DataRow In dtSupp.Select("AccountType = 'SUPPLIER' and TranDate = #" & TranDate & "# and PReturnId Is NULL")
                        SuppAmt = Val(drSupp("Amount"))
                        Purchase += SuppAmt
                        TotalPurchase += SuppAmt
                    Next
                    Dim SuppRTotal As Decimal = 0
                    Dim SuppRAmt As Decimal = 0
                    ' SuppRTotal is declared inside the loop and so restarts at zero each day;
                    ' TotalPurchaseReturn is the figure the closing total adds.
                    For Each drSupp As DataRow In dtSupp.Select("AccountType = 'SUPPLIER' and TranDate = #" & TranDate & "# and PReturnId IS NOT NULL")
                        SuppRAmt = Val(drSupp("Amount"))
                        SuppRTotal += SuppRAmt
                        TotalPurchaseReturn += SuppRAmt
                    Next
                    ' This follows the same Compute pattern as the sales line. A day whose
                    ' EMPLOYEE sum is zero or negative adds nothing to TotalEmployee.
                    PaymentToEmp = IIf(IsDBNull(dtTran1.Compute("SUM(Amount)", "AccountType = 'EMPLOYEE' and PaymentMode = '" & AcName & "' and TranDate = #" & TranDate & "#")), "0", dtTran1.Compute("SUM(Amount)", "AccountType = 'EMPLOYEE' and PaymentMode = '" & AcName & "' and TranDate = #" & TranDate & "#"))
                    If PaymentToEmp > 0 Then
                        TotalEmployee += PaymentToEmp
                    End If
                    Dim ExpAmt As Decimal = 0
                    ' dtExp is already limited to this account's PayMode by its query, so only the
                    ' date is filtered here.
                    For Each d1 As DataRow In dtExp.Select("TranDate = #" & TranDate & "#")
                        ExpAmt = Val(d1("Amount"))
                        Expense += ExpAmt
                        TotalExpense += ExpAmt
                    Next
                    Dim AdjCrAmt As Decimal = 0
                    ' dtAdj1 holds both adjustment kinds, already limited to this account, so each
                    ' Select splits on AdjType and date.
                    For Each dradj As DataRow In dtAdj1.Select("AdjType = 'Credit Amount' and AdjDate = #" & TranDate & "#")
                        AdjCrAmt = Val(dradj("AdjAmt"))
                        AdjCredit += AdjCrAmt
                        TotalAdjCredit += AdjCrAmt
                    Next
                    Dim AdjDrAmt As Decimal = 0
                    ' AdjDate keeps its DateTime type in this method, so the # literal is used
                    ' here as well, and only adjustments stored at midnight match the day.
                    For Each dradj As DataRow In dtAdj1.Select("AdjType = 'Debit Amount' and AdjDate = #" & TranDate & "#")
                        AdjDrAmt = Val(dradj("AdjAmt"))
                        AdjDebit += AdjDrAmt
                        TotalAdjDebit += AdjDrAmt
                    Next
                    ' FromDate itself serves as the day counter; each account starts it again from
                    ' StartDate.
                    FromDate = FromDate.AddDays(1)
                End While
                ' Closing balance equals the opening figure plus in-period inflows minus in-period
                ' outflows, in the same grouping as the opening sums. For example, an opening of
                ' 1100 plus 500 client receipts, minus 150 paid to employees and 50 in debit
                ' adjustments, gives 1400.
                Dim TotalDebit As Decimal = OpeningTotal + TotalSale + TotalClient
                TotalDebit += TotalAdjCredit
                TotalDebit += TotalPurchaseReturn
                TotalDebit += TotalCapital
                TotalDebit += TotalOtherInc
                TotalDebit += TotalAsset
                TotalDebit += TotalLoan
                TotalDebit -= TotalTaxed
                TotalDebit -= TotalPurchase
                TotalDebit -= TotalEmployee
                TotalDebit -= TotalExpense
                TotalDebit -= TotalSaleReturn
                TotalDebit -= TotalAdjDebit
                ' A bank at exactly zero or below is not listed at all.
                If TotalDebit > 0 Then
                    ' Amount holds the unrounded Decimal closing figure, and AcName holds the
                    ' bank's name as stored.
                    tblFinal.Rows.Add(dr("AccountName").ToString, TotalDebit)
                End If
            Next
        Catch ex As Exception
            ' The shared connection is closed before rethrowing so that a later call can open it
            ' again.
            con.Close()
            ' Throw with no operand rethrows the caught exception with its original stack trace.
            Throw
        End Try
        ' Reached after a normal finish; the Catch above closes the shared connection itself and
        ' passes the exception on to the caller.
        con.Close()
        Return tblFinal
    End Function
    ''' <summary>
    ''' Same scheme as the bank method, for the single account named "Cash". It has no master
    ''' opening balance, and money moved to a bank ("CASH TRANSFER") is subtracted. A failure is
    ''' passed on to the caller after the shared connection is closed.
    ''' </summary>
    Friend Shared Function ComputeCashBalance(ByVal FromDate As DateTime, ByVal ToDate As DateTime) As Decimal
        ' As in the bank method, Open sits outside the Try, so a failure to open is not handled by
        ' the Catch.
        con.Open()
        ' Declared before the Try so that the closing figure computed inside can be returned once
        ' the connection has been closed.
        Dim TotalDebit As Decimal = 0
        Try
            ' These collect the Cash sums dated before FromDate, each left at zero when its query
            ' finds nothing; BAL1 later combines them with fixed signs.
            Dim Sale As Decimal = 0
            Dim SaleReturn As Decimal = 0
            Dim ClientRecieved As Decimal = 0
            Dim Purchase As Decimal = 0
            Dim PurchaseReturn As Decimal = 0
            Dim PaymentToSupp As Decimal = 0
            Dim Expense As Decimal = 0
            Dim ClientReceipt As Decimal = 0
            Dim PaymentToSupplier As Decimal = 0
            Dim AdjDebit As Decimal = 0
            Dim PaymentToBank As Decimal = 0
            Dim RecBank As Decimal = 0
            Dim PaymentToTax As Decimal = 0
            Dim AssetSale As Decimal = 0
            Dim LoanAmt As Decimal = 0
            Dim query As String = String.Empty
            '__________________Capital INTRODUCED____________---
            query = "SELECT CONVERT(NVARCHAR(10), TranDate, 101) AS TranDate, CapitalAcName, TranType, Amount, PayMode, Remarks from CapitalAcRegister WHERE (TranType = 'Capital Introduced' OR TranType = 'Drawings') and TranDate >= @FromDate and TranDate <= @ToDate and PayMode = 'Cash'"
            ' dtTran holds only capital rows, both introduced and drawn; the PaymentRegister rows
            ' go into dtTran1 further down. 'Cash' is written into the SQL text here instead of a
            ' bound parameter, so every Cash query depends on that exact spelling.
            Dim dtTran As New DataTable

            Using cmdFetchJE As New SqlCeCommand(query, con)
                cmdFetchJE.Parameters.AddWithValue("FromDate", FromDate)
                cmdFetchJE.Parameters.AddWithValue("ToDate", ToDate)
                Using da As New SqlCeDataAdapter(cmdFetchJE)
                    da.Fill(dtTran)
                End Using
            End Using
            '=========OTher Income============
            query = "SELECT CONVERT(NVARCHAR(10), TranDate, 101) AS TranDate, IncomeAcName, CustomerName, PayMode, Amount, Remarks from OtherIncomeAcRegister WHERE TranDate >= @FromDate and TranDate <= @ToDate and PayMode = 'Cash'"
            Dim dtInc As New DataTable
            Using cmdFetchJE As New SqlCeCommand(query, con)
                cmdFetchJE.Parameters.AddWithValue("FromDate", FromDate)
                cmdFetchJE.Parameters.AddWithValue("ToDate", ToDate)
                Using da As New SqlCeDataAdapter(cmdFetchJE)
                    da.Fill(dtInc)
                End Using
            End Using
            ' Every asset TranType is loaded, but only 'Sale' rows are picked in the day loop.
            query = "SELECT CONVERT(NVARCHAR(10), TranDate, 101) AS TranDate, AssetAcName, TranType, FullName, PayMode, Amount from AssetRegister WHERE TranDate >= @FromDate and TranDate <= @ToDate and PayMode = 'Cash'"
            Dim dtAsset As New DataTable
            Using cmdFetchJE As New SqlCeCommand(query, con)
                cmdFetchJE.Parameters.AddWithValue("FromDate", FromDate)
                cmdFetchJE.Parameters.AddWithValue("ToDate", ToDate)
                Using da As New SqlCeDataAdapter(cmdFetchJE)
                    da.Fill(dtAsset)
                End Using
            End Using
            query = "SELECT CONVERT(NVARCHAR(10), TranDate, 101) AS TranDate, TaxAcName, PayMode, Amount, CGSTAmt, IGSTAmt, SGSTAmt from TaxPayRegister WHERE TranDate >= @FromDate and TranDate <= @ToDate and PayMode = 'Cash'"
            Dim dtTax As New DataTable
            Using cmdFetchJE As New SqlCeCommand(query, con)
                cmdFetchJE.Parameters.AddWithValue("FromDate", FromDate)
                cmdFetchJE.Parameters.AddWithValue("ToDate", ToDate)
                Using da As New SqlCeDataAdapter(cmdFetchJE)
                    da.Fill(dtTax)
                End Using
            End Using
            ' Cash loan rows of every TranType are loaded with TotalAmt as the value; the day loop
            ' splits them into inflows and payments.
            query = "SELECT CONVERT(NVARCHAR(10), TranDate, 101) AS TranDate, LoanAcName, PayMode, TotalAmt, TranType , Description from LoanAcRegister WHERE TranDate >= @FromDate and TranDate <= @ToDate and PayMode = 'Cash'"
            Dim dtLoan As New DataTable
            Using cmdFetchJE As New SqlCeCommand(query, con)
                cmdFetchJE.Parameters.AddWithValue("FromDate", FromDate)
                cmdFetchJE.Parameters.AddWithValue("ToDate", ToDate)
                Using da As New SqlCeDataAdapter(cmdFetchJE)
                    da.Fill(dtLoan)
                End Using
            End Using
            ' Unlike the bank method, TranDate is converted to mm/dd/yyyy text here. Every per-day
            ' filter on dtTran1, dtSupp, dtExp and dtAdj1 in this method therefore uses quoted
            ' strings, not # date literals. The query and the filters must change together, or the
            ' filters match nothing.
            query = "SELECT CONVERT(NVARCHAR(10), TranDate, 101) AS TranDate, AccountType, Amount, FullName, ReturnTranId, PReturnId, PaymentMode, PaymentRef, Remarks from PaymentRegister WHERE TranDate >= @FromDate and TranDate <= @ToDate and PaymentMode = 'Cash' and Deleted = 0"
            Dim dtTran1 As New DataTable
            Using cmdFetchJE As New SqlCeCommand(query, con)
                cmdFetchJE.Parameters.AddWithValue("FromDate", FromDate)
                cmdFetchJE.Parameters.AddWithValue("ToDate", ToDate)
                Using da As New SqlCeDataAdapter(cmdFetchJE)
                    da.Fill(dtTran1)
                End Using
            End Using
            query = "SELECT AdjAmt, Remarks, CONVERT(NVARCHAR(10), AdjDate, 101) AS AdjDate, AdjType from AccountAdjustments WHERE (AdjType = @AdjType1 OR AdjType = @AdjType2) and AccountType = @Type and AccountId = @AccountId and AdjDate >= @FromDate and AdjDate <= @ToDate and Deleted = 0"
            Dim dtAdj1 As New DataTable
            Using cmdFetchJE As New SqlCeCommand(query, con)
                cmdFetchJE.Parameters.AddWithValue("Type", "CASH")
                ' To be found, Cash adjustments must be stored with AccountType 'CASH' and
                ' AccountId 'Cash'; both are matched exactly.
                cmdFetchJE.Parameters.AddWithValue("AccountId", "Cash")
                cmdFetchJE.Parameters.AddWithValue("FromDate", FromDate)
                cmdFetchJE.Parameters.AddWithValue("ToDate", ToDate)
                cmdFetchJE.Parameters.AddWithValue("AdjType1", "Credit Amount")
                cmdFetchJE.Parameters.AddWithValue("AdjType2", "Debit Amount")
                Using da As New SqlCeDataAdapter(cmdFetchJE)
                    da.Fill(dtAdj1)
                End Using
            End Using
            ' Rows whose SupplierRegister entry is missing are dropped by this inner join, yet
            ' they are still counted by the opening supplier sums, which read PaymentRegister
            ' alone.
            query = "Select S.CompanyName, P.Amount, P.AccountType, CONVERT(NVARCHAR(10), P.TranDate, 101) AS TranDate, P.PReturnId from PaymentRegister P, SupplierRegister S WHERE S.Id = P.AccountId And P.AccountType = @Type And P.PaymentMode = @Mode And P.TranDate >= @FromDate and P.TranDate <= @ToDate And P.Deleted = 0"
            Dim dtSupp As New DataTable
            Using cmdFetchJE As New SqlCeCommand(query, con)
                cmdFetchJE.Parameters.AddWithValue("Type", "SUPPLIER")
                cmdFetchJE.Parameters.AddWithValue("Mode", "Cash")
                cmdFetchJE.Parameters.AddWithValue("FromDate", FromDate)
                cmdFetchJE.Parameters.AddWithValue("ToDate", ToDate)
                Using da As New SqlCeDataAdapter(cmdFetchJE)
                    da.Fill(dtSupp)
                End Using
            End Using
            query = "SELECT E.ExpenseName, ER.Amount, CONVERT(NVARCHAR(10), ER.TranDate, 101) AS TranDate from ExpenseRegister ER, ExpenseMaster E WHERE E.Id = ER.Type and ER.PayMode = @Mode and ER.TranDate >= @FromDate and ER.TranDate <= @ToDate and ER.Deleted = 0"
            Dim dtExp As New DataTable
            Using cmdFetchJE As New SqlCeCommand(query, con)
                cmdFetchJE.Parameters.AddWithValue("Mode", "Cash")
                cmdFetchJE.Parameters.AddWithValue("FromDate", FromDate)
                cmdFetchJE.Parameters.AddWithValue("ToDate", ToDate)
                Using da As New SqlCeDataAdapter(cmdFetchJE)
                    da.Fill(dtExp)
                End Using
            End Using
            ' The opening sums use the same predicates as in the bank method, with the mode fixed
            ' to 'Cash'. SALE, CLIENT and SUPPLIER rows are split by the same return-id tests.
            query = "SELECT Sum(Amount) as Expr1 from PaymentRegister WHERE AccountType = @Type and PaymentMode = @Mode and TranDate < @FromDate and Deleted = 0"
            Using cmd1 As New SqlCeCommand(query, con)
                cmd1.Parameters.AddWithValue("Type", "SALE")
                cmd1.Parameters.AddWithValue("Mode", "Cash")
                cmd1.Parameters.AddWithValue("FromDate", FromDate)
                Using reader As SqlCeDataReader = cmd1.ExecuteReader
                    If reader.Read Then
                        If reader("Expr1") IsNot DBNull.Value Then
                            Sale = reader("Expr1")
                        End If
                    Else
                        reader.Close()
                    End If
                End Using
            End Using
            ' As in the bank method, the SALE RETURN opening counts only rows with a ReturnTranId,
            ' while the day loop counts every SALE RETURN row.
            query = "SELECT Sum(Amount) as Expr1 from PaymentRegister WHERE AccountType = @Type and PaymentMode = @Mode and TranDate < @TodayDate and Deleted = 0 and ReturnTranId IS NOT NULL"
            Using cmd1 As New SqlCeCommand(query, con)
                cmd1.Parameters.AddWithValue("Type", "SALE RETURN")
                cmd1.Parameters.AddWithValue("Mode", "Cash")
                cmd1.Parameters.AddWithValue("TodayDate", FromDate)
                Using reader As SqlCeDataReader = cmd1.ExecuteReader
                    If reader.Read Then
                        If reader("Expr1") IsNot DBNull.Value Then
                            SaleReturn = reader("Expr1")
                        End If
                    Else
                        reader.Close()
                    End If
                End Using
            End Using
            query = "SELECT Sum(Amount) as Expr1 from PaymentRegister WHERE AccountType = @Type and PaymentMode = @Mode and TranDate < @FromDate and Deleted = 0 and ReturnTranId IS NULL"
            Using cmd1 As New SqlCeCommand(query, con)
                cmd1.Parameters.AddWithValue("Type", "CLIENT")
                cmd1.Parameters.AddWithValue("Mode", "Cash")
                cmd1.Parameters.AddWithValue("FromDate", FromDate)
                Using reader As SqlCeDataReader = cmd1.ExecuteReader
                    If reader.Read Then
                        If reader("Expr1") IsNot DBNull.Value Then
                            ClientRecieved = reader("Expr1")
                        End If
                    Else
                        reader.Close()
                    End If
                End Using
            End Using
            query = "SELECT Sum(Amount) as Expr1 from PaymentRegister WHERE AccountType = @Type and PaymentMode = @Mode and TranDate < @TodayDate and Deleted = 0 and ReturnTranId IS NOT NULL"
            Using cmd1 As New SqlCeCommand(query, con)
                cmd1.Parameters.AddWithValue("Type", "CLIENT")
                cmd1.Parameters.AddWithValue("Mode", "Cash")
                cmd1.Parameters.AddWithValue("TodayDate", FromDate)
                Using reader As SqlCeDataReader = cmd1.ExecuteReader
                    If reader.Read Then
                        If reader("Expr1") IsNot DBNull.Value Then
                            SaleReturn += reader("Expr1")
                        End If
                    Else
                        reader.Close()
                    End If
                End Using
            End Using
            query = "SELECT Sum(Amount) as Expr1 from PaymentRegister WHERE AccountType = @Type and PaymentMode = @Mode and TranDate < @FromDate and Deleted = 0 and PReturnId IS NULL"
            Using cmd1 As New SqlCeCommand(query, con)
                cmd1.Parameters.AddWithValue("Type", "SUPPLIER")
                cmd1.Parameters.AddWithValue("Mode", "Cash")
                cmd1.Parameters.AddWithValue("FromDate", FromDate)
                Using reader As SqlCeDataReader = cmd1.ExecuteReader
                    If reader.Read Then
                        If reader("Expr1") IsNot DBNull.Value Then
                            Purchase = reader("Expr1")
                        End If
                    Else
                        reader.Close()
                    End If
                End Using
            End Using
            query = "SELECT Sum(Amount) as Expr1 from PaymentRegister WHERE AccountType = @Type and PaymentMode = @Mode and TranDate < @FromDate and Deleted = 0 and NOT PReturnId IS NULL"
            Using cmd1 As New SqlCeCommand(query, con)
                cmd1.Parameters.AddWithValue("Type", "SUPPLIER")
                cmd1.Parameters.AddWithValue("Mode", "Cash")
                cmd1.Parameters.AddWithValue("FromDate", FromDate)
                Using reader As SqlCeDataReader = cmd1.ExecuteReader
                    If reader.Read Then
                        If reader("Expr1") IsNot DBNull.Value Then
                            PurchaseReturn = reader("Expr1")
                        End If
                    Else
                        reader.Close()
                    End If
                End Using
            End Using
            query = "SELECT Sum(Amount) as Expr1 from PaymentRegister WHERE AccountType = @Type and PaymentMode = @Mode and TranDate < @FromDate and Deleted = 0"
            Using cmd1 As New SqlCeCommand(query, con)
                cmd1.Parameters.AddWithValue("Type", "EMPLOYEE")
                cmd1.Parameters.AddWithValue("Mode", "Cash")
                cmd1.Parameters.AddWithValue("FromDate", FromDate)
                Using reader As SqlCeDataReader = cmd1.ExecuteReader
                    If reader.Read Then
                        If reader("Expr1") IsNot DBNull.Value Then
                            PaymentToSupp = reader("Expr1")
                        End If
                    Else
                        reader.Close()
                    End If
                End Using
            End Using
            ' CASH TRANSFER rows paid from Cash reduce the cash balance. The bank method has no
            ' matching inflow query for them.
            query = "SELECT Sum(Amount) as Expr1 from PaymentRegister WHERE AccountType = @Type and PaymentMode = @Mode and TranDate < @FromDate and Deleted = 0"
            Using cmd1 As New SqlCeCommand(query, con)
                cmd1.Parameters.AddWithValue("Type", "CASH TRANSFER")
                cmd1.Parameters.AddWithValue("Mode", "Cash")
                cmd1.Parameters.AddWithValue("FromDate", FromDate)
                Using reader As SqlCeDataReader = cmd1.ExecuteReader
                    If reader.Read Then
                        If reader("Expr1") IsNot DBNull.Value Then
                            PaymentToBank = reader("Expr1")
                        End If
                    Else
                        reader.Close()
                    End If
                End Using
            End Using
            query = "SELECT Sum(Amount) as Expr1 from ExpenseRegister WHERE PayMode = @Mode and TranDate < @FromDate and Deleted = 0"
            Using cmd1 As New SqlCeCommand(query, con)
                cmd1.Parameters.AddWithValue("Mode", "Cash")
                cmd1.Parameters.AddWithValue("FromDate", FromDate)
                Using reader As SqlCeDataReader = cmd1.ExecuteReader
                    If reader.Read Then
                        If reader("Expr1") IsNot DBNull.Value Then
                            Expense = reader("Expr1")
                        End If
                    Else
                        reader.Close()
                    End If
                End Using
            End Using
            '==========ADJUSTMENTS==============
            query = "SELECT Sum(AdjAmt) as Expr1 from AccountAdjustments WHERE AdjType = @AdjType and AccountType = @Type and AccountId = @AccountId and AdjDate < @TodayDate and Deleted = 0"
            ' Bound to FromDate as @TodayDate, so only adjustments dated before the period are
            ' summed here; the in-period ones come from dtAdj1.
            Using cmd1 As New SqlCeCommand(query, con)
                cmd1.Parameters.AddWithValue("Type", "CASH")
                cmd1.Parameters.AddWithValue("AccountId", "Cash")
                cmd1.Parameters.AddWithValue("TodayDate", FromDate)
                cmd1.Parameters.AddWithValue("AdjType", "Debit Amount")
                Using reader As SqlCeDataReader = cmd1.ExecuteReader
                    If reader.Read Then
                        If reader("Expr1") IsNot DBNull.Value Then
                            AdjDebit += Val(reader("Expr1"))
                        End If
                    Else
                        reader.Close()
                    End If
                End Using
            End Using
            query = "SELECT Sum(AdjAmt) as Expr1 from AccountAdjustments WHERE AdjType = @AdjType and AccountType = @Type and AccountId = @AccountId and AdjDate < @TodayDate and Deleted = 0"
            Using cmd1 As New SqlCeCommand(query, con)
                cmd1.Parameters.AddWithValue("Type", "CASH")
                cmd1.Parameters.AddWithValue("AccountId", "Cash")
                cmd1.Parameters.AddWithValue("TodayDate", FromDate)
                cmd1.Parameters.AddWithValue("AdjType", "Credit Amount")
                Using reader As SqlCeDataReader = cmd1.ExecuteReader
                    If reader.Read Then
                        If reader("Expr1") IsNot DBNull.Value Then
                            RecBank += Val(reader("Expr1"))
                        End If
                    Else
                        reader.Close()
                    End If
                End Using
            End Using
            ' No Deleted test applies to CapitalAcRegister, so every stored Cash capital row
            ' before FromDate counts.
            query = "SELECT Sum(Amount) as Expr1 from CapitalAcRegister WHERE PayMode = 'Cash' and TranType = 'Capital Introduced' and TranDate < @TodayDate"
            Using cmd1 As New SqlCeCommand(query, con)
                cmd1.Parameters.AddWithValue("TodayDate", FromDate)
                Using reader As SqlCeDataReader = cmd1.ExecuteReader
                    If reader.Read Then
                        If reader("Expr1") IsNot DBNull.Value Then
                            ClientReceipt = Val(reader("Expr1"))
                        End If
                    Else
                        reader.Close()
                    End If
                End Using
            End Using
            ' Drawings are netted against capital introduced, as in the bank method. For example,
            ' 800 in and 300 drawn leave ClientReceipt at 500.
            query = "SELECT Sum(Amount) as Expr1 from CapitalAcRegister WHERE PayMode = 'Cash' and TranType = 'Drawings' and TranDate < @TodayDate"
            Using cmd1 As New SqlCeCommand(query, con)
                cmd1.Parameters.AddWithValue("TodayDate", FromDate)
                Using reader As SqlCeDataReader = cmd1.ExecuteReader
                    If reader.Read Then
                        If reader("Expr1") IsNot DBNull.Value Then
                            ClientReceipt = ClientReceipt - Val(reader("Expr1"))
                        End If
                    Else
                        reader.Close()
                    End If
                End Using
            End Using
            ' Other income before FromDate is kept in PaymentToSupplier and added to BAL1.
            query = "SELECT Sum(Amount) as Expr1 from OtherIncomeAcRegister WHERE PayMode = 'Cash' and TranDate < @TodayDate"
            Using cmd1 As New SqlCeCommand(query, con)
                cmd1.Parameters.AddWithValue("TodayDate", FromDate)
                Using reader As SqlCeDataReader = cmd1.ExecuteReader
                    If reader.Read Then
                        If reader("Expr1") IsNot DBNull.Value Then
                            PaymentToSupplier = Val(reader("Expr1"))
                        End If
                    Else
                        reader.Close()
                    End If
                End Using
            End Using
            ' Only asset sales paid into Cash before FromDate raise the opening figure.
            query = "SELECT Sum(Amount) as Expr1 from AssetRegister WHERE TranType = 'Sale' and PayMode = 'Cash' and TranDate < @TodayDate"
            Using cmd1 As New SqlCeCommand(query, con)
                cmd1.Parameters.AddWithValue("TodayDate", FromDate)
                Using reader As SqlCeDataReader = cmd1.ExecuteReader
                    If reader.Read Then
                        If reader("Expr1") IsNot DBNull.Value Then
                            AssetSale = Val(reader("Expr1"))
                        End If
                    Else
                        reader.Close()
                    End If
                End Using
            End Using
            ' Tax paid from Cash before FromDate goes into PaymentToTax and is subtracted from
            ' BAL1.
            query = "SELECT Sum(Amount) as Expr1 from TaxPayRegister WHERE PayMode = 'Cash' and TranDate < @TodayDate"
            Using cmd1 As New SqlCeCommand(query, con)
                cmd1.Parameters.AddWithValue("TodayDate", FromDate)
                Using reader As SqlCeDataReader = cmd1.ExecuteReader
                    If reader.Read Then
                        If reader("Expr1") IsNot DBNull.Value Then
                            PaymentToTax = Val(reader("Expr1"))
                        End If
                    Else
                        reader.Close()
                    End If
                End Using
            End Using
            query = "SELECT Sum(TotalAmt) as Expr1 from LoanAcRegister WHERE (TranType = 'Opening Balance' OR TranType = 'Loan Top Up') and PayMode = 'Cash' and TranDate < @TodayDate"
            Using cmd1 As New SqlCeCommand(query, con)
                cmd1.Parameters.AddWithValue("TodayDate", FromDate)
                Using reader As SqlCeDataReader = cmd1.ExecuteReader
                    If reader.Read Then
                        If reader("Expr1") IsNot DBNull.Value Then
                            LoanAmt = Val(reader("Expr1"))
                        End If
                    Else
                        reader.Close()
                    End If
                End Using
            End Using
            ' Only the TranTypes in this fixed list are subtracted from the opening figure,
            ' whereas the day loop subtracts every TranType other than the two inflow kinds.
            query = "SELECT Sum(TotalAmt) as Expr1 from LoanAcRegister WHERE (TranType = 'EMI Paid' OR TranType = 'Processing Fee' OR TranType = 'EMI Default Charge' OR TranType = 'Late Payment Charge' OR TranType = 'Processing Charge' OR TranType = 'Verification Charge' OR TranType = 'Prepayment Charge' OR TranType = 'Foreclosure Charge' OR TranType = 'Duplicate Statement Fee') and PayMode = 'Cash' and TranDate < @TodayDate"
            Using cmd1 As New SqlCeCommand(query, con)
                cmd1.Parameters.AddWithValue("TodayDate", FromDate)
                Using reader As SqlCeDataReader = cmd1.ExecuteReader
                    If reader.Read Then
                        If reader("Expr1") IsNot DBNull.Value Then
                            LoanAmt = LoanAmt - Val(reader("Expr1"))
                        End If
                    Else
                        reader.Close()
                    End If
                End Using
            End Using
            ' Opening cash before FromDate. RecBank here holds credit adjustments on the Cash
            ' account and AdjDebit holds debit adjustments; the names do not match their contents.
            ' For example, sales of 400 plus 100 in credit adjustments, minus 250 in expenses,
            ' gives 250.
            Dim BAL1 As Decimal = Sale + ClientRecieved
            BAL1 += PurchaseReturn
            BAL1 += ClientReceipt
            BAL1 += PaymentToSupplier
            BAL1 += AssetSale
            ' LoanAmt is already net of loan payments, so it can be negative and then lowers BAL1.
            BAL1 += LoanAmt
            BAL1 += RecBank
            BAL1 -= Purchase
            BAL1 -= Expense
            BAL1 -= PaymentToSupp
            BAL1 -= PaymentToBank
            BAL1 -= SaleReturn
            BAL1 -= AdjDebit
            BAL1 -= PaymentToTax
            ' The Cash* variables are per-day figures cleared at each pass, and the Total* ones
            ' accumulate over the range. Only BAL1 and the Total* values enter the closing figure.
            Dim CashReceiptSales As Decimal = 0
            Dim CashReceiptCustomer As Decimal = 0
            Dim CashPaySupplier As Decimal = 0
            Dim CashReceiptEmployee As Decimal = 0
            Dim CashPayExpense As Decimal = 0
            Dim CashTransfer As Decimal = 0
            Dim CashReceiptSalesR As Decimal = 0
            Dim CashAdjCredit As Decimal = 0
            Dim CashAdjDebit As Decimal = 0
            Dim CapitalAmt As Decimal = 0
            Dim OtherIncAmt As Decimal = 0
            Dim AssetAmt As Decimal = 0
            Dim TaxAmt As Decimal = 0
            Dim LoanTranAmt As Decimal = 0
            Dim TotalSales As Decimal = 0
            Dim TotalCustomer As Decimal = 0
            Dim TotalSupplier As Decimal = 0
            Dim TotalSupplierR As Decimal = 0
            Dim TotalEmployee As Decimal = 0
            Dim TotalExpense As Decimal = 0
            Dim TotalTransfer As Decimal = 0
            Dim TotalCustomerR As Decimal = 0
            Dim TotalAdjCredit As Decimal = 0
            Dim TotalAdjDebit As Decimal = 0
            ' Unlike the bank method, drawings are kept apart in TotalDrawings and subtracted at
            ' the end; the net capital movement comes out the same.
            Dim TotalDrawings As Decimal = 0
            Dim TotalCapital As Decimal = 0
            Dim TotalOtherInc As Decimal = 0
            Dim TotalAssetSale As Decimal = 0
            Dim TotalTaxPay As Decimal = 0
            Dim TotalLoanOpen As Decimal = 0
            Dim TranDate As String = String.Empty
            Dim Par As String = String.Empty
            ' This is the same day walk as the bank method: TranDate is rebuilt each pass as
            ' zero-padded mm/dd/yyyy text, and FromDate is advanced at the bottom.
            While FromDate <= ToDate
                If FromDate.Month < 10 Then
                    TranDate = "0" & FromDate.Month
                Else
                    TranDate = FromDate.Month
                End If
                If FromDate.Day < 10 Then
                    TranDate = TranDate & "/0" & FromDate.Day & "/" & FromDate.Year
                Else
                    TranDate = TranDate & "/" & FromDate.Day & "/" & FromDate.Year
                End If
                CashReceiptSales = 0
                CashReceiptCustomer = 0
                CashPaySupplier = 0
                CashReceiptEmployee = 0
                CashPayExpense = 0
                CashTransfer = 0
                CashReceiptSalesR = 0
                CapitalAmt = 0
                OtherIncAmt = 0
                AssetAmt = 0
                TaxAmt = 0
                LoanTranAmt = 0

                '=============CAPITAL INTRODUCED JOURNALENTRY=============
                For Each trand As DataRow In dtTran.Select("TranType = 'Capital Introduced' and PayMode = 'Cash' and TranDate = '" & TranDate & "'")
                    ' dtTran is already limited to Cash and to these two TranTypes, so the filter
                    ' mainly picks the day; each row's Amount goes into TotalCapital.
                    CapitalAmt = Val(trand("Amount"))
                    TotalCapital += CapitalAmt
                Next
                '==========DRAWINGS JOURNAL ENTRY===========================
                For Each trand As DataRow In dtTran.Select("TranType = 'Drawings' and PayMode = 'Cash' and TranDate = '" & TranDate & "'")
                    ' Drawings go into their own total here, which the closing figure subtracts.
                    CapitalAmt = Val(trand("Amount"))
                    TotalDrawings += CapitalAmt
                Next
                '======OTHER INCOME JournalEntry===================
                For Each Other As DataRow In dtInc.Select("PayMode = 'Cash' and TranDate = '" & TranDate & "'")
                    ' Every other-income row paid in cash adds its Amount to TotalOtherInc.
                    OtherIncAmt = Val(Other("Amount"))
                    TotalOtherInc += OtherIncAmt
                Next
                '=======Asset Sale JournalEntry=================
                For Each Other As DataRow In dtAsset.Select("TranType = 'Sale' and PayMode = 'Cash' and TranDate = '" & TranDate & "'")
                    ' Only 'Sale' rows among the asset entries raise the cash balance.
                    AssetAmt = Val(Other("Amount"))
                    TotalAssetSale += AssetAmt
                Next
                '=======PayTax JournalEntry=================
                For Each Tax As DataRow In dtTax.Select("PayMode = 'Cash' and TranDate = '" & TranDate & "'")
                    ' Cash tax payments go into TotalTaxPay, which is subtracted at the end.
                    TaxAmt = Val(Tax("Amount"))
                    TotalTaxPay += TaxAmt
                Next
                '=======Open Loan JournalEntry=================
                For Each Loan As DataRow In dtLoan.Select("(TranType = 'Opening Balance' OR TranType = 'Loan Top Up') and PayMode = 'Cash' and TranDate = '" & TranDate & "'")
                    ' Loan inflows add TotalAmt to TotalLoanOpen, which is then reduced by the
                    ' payment rows below and can end negative.
                    LoanTranAmt = Val(Loan("TotalAmt"))
                    TotalLoanOpen += LoanTranAmt
                Next
                '=======Loan Payments JournalEntry=================
                For Each Loan As DataRow In dtLoan.Select("TranType <> 'Opening Balance' and TranType <> 'Loan Top Up' and PayMode = 'Cash' and TranDate = '" & TranDate & "'")
                    ' Every TranType other than the two inflow kinds is subtracted here. Par
                    ' becomes "  To Loan Account (" plus the LoanAcName and ")", with " - " and
                    ' the Description appended when one is stored.
                    LoanTranAmt = Val(Loan("TotalAmt"))
                    TotalLoanOpen -= LoanTranAmt
                    Par = "  To Loan Account (" & Loan("LoanAcName").ToString & ")"
                    If Loan("Description") IsNot DBNull.Value Then
                        Par &= " - " & Loan("Description").ToString
                    End If
                Next
                'Purchases & Sales Returns
                CashReceiptSales = IIf(IsDBNull(dtTran1.Compute("SUM(Amount)", "AccountType = 'SALE' and PaymentMode = 'Cash' and TranDate = '" & TranDate & "'")), "0", dtTran1.Compute("SUM(Amount)", "AccountType = 'SALE' and PaymentMode = 'Cash' and TranDate = '" & TranDate & "'"))
                ' Only a positive day total of SALE rows is added to TotalSales, as in the bank
                ' method.
                If CashReceiptSales > 0 Then
                    TotalSales += CashReceiptSales
                End If

                ' Both SALE RETURN rows and CLIENT rows carrying a ReturnTranId go into
                ' TotalCustomerR, and all of it is subtracted.
                CashReceiptSalesR = IIf(IsDBNull(dtTran1.Compute("SUM(Amount)", "AccountType = 'SALE RETURN' and PaymentMode = 'Cash' and TranDate = '" & TranDate & "'")), "0", dtTran1.Compute("SUM(Amount)", "AccountType = 'SALE RETURN' and PaymentMode = 'Cash' and TranDate = '" & TranDate & "'"))
                If CashReceiptSalesR > 0 Then
                    TotalCustomerR += CashReceiptSalesR
                End If
                Dim tempamt1 As Decimal = 0
                Dim AccountStr As String = String.Empty
                Dim strt As String = String.Empty
                ' Each receipt's Amount is added individually, so a negative receipt still lowers
                ' TotalCustomer, unlike the positive-only Compute totals.
                For Each drclient As DataRow In dtTran1.Select("AccountType = 'CLIENT' and PaymentMode = 'Cash' and TranDate = '" & TranDate & "' and ReturnTranId IS NULL")
                    Par = String.Empty
                    AccountStr = String.Empty
                    strt = String.Empty
                    Par = drclient("FullName").ToString
                    If drclient("Remarks") IsNot DBNull.Value Then
                        AccountStr = drclient("Remarks").ToString
                        ' Remarks are stripped of "Sale Invoice" and of parentheses. For example,
                        ' "Sale Invoice (12)" becomes " 12", and Par then reads the FullName, " -
                        ' 12 - ", the payment mode, and the reference in parentheses when one is
                        ' present.
                        AccountStr = AccountStr.Replace("Sale Invoice", "")
                        AccountStr = AccountStr.Replace("(", "")
                        AccountStr = AccountStr.Replace(")", "")
                        If drclient("PaymentRef") IsNot DBNull.Value Then
                            strt = drclient("PaymentRef").ToString
                        End If
                        ' An empty PaymentRef is treated like a missing one, so the parenthesised
                        ' reference is left off.
                        If strt <> "" Then
                            Par = Par & " - " & AccountStr & " - " & drclient("PaymentMode").ToString & " (" & strt & ")"
                        Else
                            Par = Par & " - " & AccountStr & " - " & drclient("PaymentMode").ToString
                        End If
                    End If
                    ' The text built above has no effect on the amount; every receipt row adds its
                    ' Amount to TotalCustomer.
                    tempamt1 = Val(drclient("Amount"))
                    TotalCustomer += tempamt1
                    CashReceiptCustomer += tempamt1
                Next
                Dim tempamt2 As Decimal = 0
                For Each drclient As DataRow In dtTran1.Select("AccountType = 'CLIENT' and PaymentMode = 'Cash' and TranDate = '" & TranDate & "' and ReturnTranId IS NOT NULL")
                    ' CLIENT refunds join the SALE RETURN amounts in TotalCustomerR, which the
                    ' closing figure subtracts.
                    tempamt2 = Val(drclient("Amount"))
                    TotalCustomerR += tempamt2
                Next
                '_______________SUPPLIER__________________________________________________
                Dim tempamt3 As Decimal = 0
                For Each drSupp As DataRow In dtSupp.Select("AccountType = 'SUPPLIER' and TranDate = '" & TranDate & "' and PReturnId Is NULL")
                    ' Supplier payments without a PReturnId are money paid out of cash and land in
                    ' TotalSupplier.
                    tempamt3 = Val(drSupp("Amount"))
                    CashPaySupplier += tempamt3
                    TotalSupplier += tempamt3
                Next
                Dim SuppRTotal As Decimal = 0
                Dim tempamt4 As Decimal = 0
                For Each drSupp As DataRow In dtSupp.Select("AccountType = 'SUPPLIER' and TranDate = '" & TranDate & "' and PReturnId IS NOT NULL")
                    ' Payments with a PReturnId are purchase returns, and TotalSupplierR is added
                    ' back at the end.
                    tempamt4 = Val(drSupp("Amount"))
                    SuppRTotal += tempamt4
                    TotalSupplierR += tempamt4
                Next
                ' These are EMPLOYEE payments from cash; only a positive day sum reaches
                ' TotalEmployee.
                CashReceiptEmployee = IIf(IsDBNull(dtTran1.Compute("SUM(Amount)", "AccountType = 'EMPLOYEE' and PaymentMode = 'Cash' and TranDate = '" & TranDate & "'")), "0", dtTran1.Compute("SUM(Amount)", "AccountType = 'EMPLOYEE' and PaymentMode = 'Cash' and TranDate = '" & TranDate & "'"))
                If CashReceiptEmployee > 0 Then
                    TotalEmployee += CashReceiptEmployee
                End If
                '======================EXPENSE======
                Dim tempamt5 As Decimal = 0
                For Each drExp As DataRow In dtExp.Select("TranDate = '" & TranDate & "'")
                    ' dtExp holds only Cash expenses, so only the day is filtered, and each row's
                    ' Amount goes into TotalExpense.
                    tempamt5 = Val(drExp("Amount"))
                    CashPayExpense += tempamt5
                    TotalExpense += tempamt5
                Next
                'Cash transferred to bank
                CashTransfer = IIf(IsDBNull(dtTran1.Compute("SUM(Amount)", "AccountType = 'CASH TRANSFER' and PaymentMode = 'Cash' and TranDate = '" & TranDate & "'")), "0", dtTran1.Compute("SUM(Amount)", "AccountType = 'CASH TRANSFER' and PaymentMode = 'Cash' and TranDate = '" & TranDate & "'"))
                ' CASH TRANSFER rows on this day are money moved out of cash. A positive day sum
                ' is added to TotalTransfer and subtracted at the closing figure.
                If CashTransfer > 0 Then
                    TotalTransfer += CashTransfer
                End If
                'Cash Adjustments
                Dim tempamt6 As Decimal = 0
                For Each dradj As DataRow In dtAdj1.Select("AdjType = 'Credit Amount' and AdjDate = '" & TranDate & "'")
                    ' Credit adjustments raise the cash balance through TotalAdjCredit; the debit
                    ' ones, next, lower it through TotalAdjDebit.
                    tempamt6 = Val(dradj("AdjAmt"))
                    CashAdjCredit += tempamt6
                    TotalAdjCredit += tempamt6
                Next
                Dim tempamt7 As Decimal = 0
                For Each dradj As DataRow In dtAdj1.Select("AdjType = 'Debit Amount' and AdjDate = '" & TranDate & "'")
                    tempamt7 = Val(dradj("AdjAmt"))
                    CashAdjDebit += tempamt7
                    TotalAdjDebit += tempamt7
                Next
                ' FromDate is a ByVal parameter, so using it as the day counter leaves the
                ' caller's value unchanged.
                FromDate = FromDate.AddDays(1)
            End While
            ' The closing figure is returned even when it is zero or negative; there is no
            ' positive-only filter as there is for banks.
            TotalDebit = BAL1 + TotalSales + TotalCustomer
            ' Purchase returns come back in, mirroring PurchaseReturn in BAL1. For example, an
            ' opening of 250 plus 600 in sales, minus 100 transferred to a bank, gives 750.
            TotalDebit += TotalSupplierR
            TotalDebit += TotalAdjCredit
            TotalDebit += TotalCapital
            TotalDebit += TotalOtherInc
            TotalDebit += TotalAssetSale
            TotalDebit += TotalLoanOpen
            TotalDebit -= TotalTaxPay
            ' Drawings come off separately here because in this method TotalCapital holds only
            ' capital introduced.
            TotalDebit -= TotalDrawings
            TotalDebit -= TotalSupplier
            TotalDebit -= TotalEmployee
            TotalDebit -= TotalExpense
            TotalDebit -= TotalTransfer
            TotalDebit -= TotalCustomerR
            TotalDebit -= TotalAdjDebit
        Catch ex As Exception
            con.Close()
            ' Rethrows the caught exception unchanged once the connection is closed.
            Throw
        End Try
        ' Closed here on the normal path; the Catch above closes it before passing the exception on.
        con.Close()
        Return TotalDebit
    End Function
    ''' <summary>
    ''' Lists each client whose balance as of ToDate is non-zero. A positive balance is marked "L"
    ''' and a negative one is marked "A" with its sign flipped. For example, -250 becomes 250 "A". A
    ''' balance of exactly zero is left out, and so is a client with an empty ClientId.
    ''' </summary>
    Friend Shared Function GetClientBalances(ByVal FromDate As DateTime, ByVal ToDate As DateTime) As DataTable

        ' The columns are AcName, Amount and Type. Amount is always positive, because only
        ' non-zero balances are added and negative ones are flipped.
        Dim tblFinal As New DataTable
        tblFinal.Columns.Add("AcName", GetType(String))
        tblFinal.Columns.Add("Amount", GetType(Decimal))
        tblFinal.Columns.Add("Type", GetType(String))

        Dim query As String = String.Empty
        Dim dt As New DataTable
        ' Opened before the Try. The Finally closes it on every exit from the Try, including an
        ' exception from GetAccountBalance.
        con.Open()
        Try
        ' Clients are read newest Id first, which fixes the row order of the result; deleted
        ' clients are skipped.
        query = "SELECT ClientId, FullName from ClientRegister where Deleted = 0 Order By Id Desc"
        Using cmdFetch As New SqlCeCommand(query, con)
            Using da As New SqlCeDataAdapter(cmdFetch)
                dt = New DataTable
                da.Fill(dt)
            End Using
        End Using
        Dim ClientAmt As Decimal = 0
        For Each dr As DataRow In dt.Rows
            ClientAmt = 0
            ' GetAccountBalance is only called for rows with a ClientId; rows without one produce
            ' no output.
            If dr("ClientId").ToString <> "" Then
                ' The balance is requested with kind "CLIENT" as of ToDate, keyed by the ClientId
                ' text.
                ClientAmt = BillingData.GetAccountBalance(dr("ClientId").ToString, "CLIENT", ToDate)
                If ClientAmt > 0 Then
                    tblFinal.Rows.Add(dr("FullName").ToString, ClientAmt, "L")
                ElseIf ClientAmt < 0 Then
                    tblFinal.Rows.Add(dr("FullName").ToString, ClientAmt * -1, "A")
                End If
            End If
        Next
        Finally
            ' Runs whether the loop finishes or a call throws, so the shared connection is closed
            ' before the result or the exception leaves the method.
            con.Close()
        End Try
        Return tblFinal
    End Function
    ''' <summary>
    ''' Same rule as the client list, keyed by EmpId with kind "EMPLOYEE": positive means "L",
    ''' negative means "A" with its sign flipped, and zero is left out.
    ''' </summary>
    Friend Shared Function GetEmployeeBalances(ByVal FromDate As DateTime, ByVal ToDate As DateTime) As DataTable
        ' These are the same three columns as the client list: AcName, Amount and Type.
        Dim tblFinal As New DataTable
        tblFinal.Columns.Add("AcName", GetType(String))
        tblFinal.Columns.Add("Amount", GetType(Decimal))
        tblFinal.Columns.Add("Type", GetType(String))

        Dim query As String = String.Empty
        Dim dt As New DataTable
        con.Open()
        Try
        ' Employees are read newest Id first and deleted ones are skipped; EmpName becomes AcName.
        query = "SELECT EmpId, EmpName from EmployeeRegister where Deleted = 0 Order By Id Desc"
        Using cmdFetch As New SqlCeCommand(query, con)
            Using da As New SqlCeDataAdapter(cmdFetch)
                dt = New DataTable
                da.Fill(dt)
            End Using
        End Using
        Dim ClientAmt As Decimal = 0
        For Each dr As DataRow In dt.Rows
            ClientAmt = 0
            If dr("EmpId").ToString <> "" Then
                ' Keyed by the EmpId text with kind "EMPLOYEE"; an employee whose EmpId is empty
                ' never reaches this call.
                ClientAmt = BillingData.GetAccountBalance(dr("EmpId").ToString, "EMPLOYEE", ToDate)
                If ClientAmt > 0 Then
                    tblFinal.Rows.Add(dr("EmpName").ToString, ClientAmt, "L")
                ElseIf ClientAmt < 0 Then
                    tblFinal.Rows.Add(dr("EmpName").ToString, ClientAmt * -1, "A")
                End If
            End If
        Next
        Finally
            con.Close()
        End Try
        Return tblFinal
    End Function
    ''' <summary>
    ''' Same rule as the client list, keyed by SupplierRegister.Id with kind "SUPPLIER". Unlike the
    ''' other two lists, every row is passed on without checking the key for empty.
    ''' </summary>
    Friend Shared Function GetSupplierBalances(ByVal FromDate As DateTime, ByVal ToDate As DateTime) As DataTable
        Dim tblFinal As New DataTable
        tblFinal.Columns.Add("AcName", GetType(String))
        tblFinal.Columns.Add("Amount", GetType(Decimal))
        tblFinal.Columns.Add("Type", GetType(String))

        Dim query As String = String.Empty
        Dim dt As New DataTable
        con.Open()
        Try
        ' Suppliers are read newest Id first and deleted ones are skipped; CompanyName becomes
        ' AcName.
        query = "SELECT CompanyName, Id from SupplierRegister where Deleted = 0 Order By Id Desc"
        Using cmdFetch As New SqlCeCommand(query, con)
            Using da As New SqlCeDataAdapter(cmdFetch)
                dt = New DataTable
                da.Fill(dt)
            End Using
        End Using
        Dim ClientAmt As Decimal = 0
        For Each dr As DataRow In dt.Rows
            ClientAmt = 0
            ' The numeric Id is passed as text with kind "SUPPLIER" as of ToDate. For example, a
            ' balance of -80 is listed as 80 with Type "A".
            ClientAmt = BillingData.GetAccountBalance(dr("Id").ToString, "SUPPLIER", ToDate)
            If ClientAmt > 0 Then
                tblFinal.Rows.Add(dr("CompanyName").ToString, ClientAmt, "L")
            ElseIf ClientAmt < 0 Then
                tblFinal.Rows.Add(dr("CompanyName").ToString, ClientAmt * -1, "A")
            End If
        Next
        Finally
            con.Close()
        End Try
        Return tblFinal
    End Function
    ''' <summary>
    ''' Lists each asset's book value as of ToDate, plus one summary row "OpeningBalance" of kind
    ''' "O" holding the sum of all opening balances.
    ''' </summary>
    Friend Shared Function GetAssetBalances(ByVal FromDate As DateTime, ByVal ToDate As DateTime) As DataTable
        Dim tblFinal As New DataTable
        tblFinal.Columns.Add("AcName", GetType(String))
        tblFinal.Columns.Add("Amount", GetType(Decimal))
        tblFinal.Columns.Add("Type", GetType(String))

        con.Open()
        Try
        Dim dt As New DataTable
        ' AssetMaster is read without a Deleted test or ORDER BY, so every asset is checked, in
        ' the order the database returns them.
        Dim query As String = "SELECT AssetName, Id from AssetMaster"
        Using cmdFetch As New SqlCeCommand(query, con)
            Using da As New SqlCeDataAdapter(cmdFetch)
                da.Fill(dt)
            End Using
        End Using
        ' With no assets, the empty table, columns included, is returned after closing the
        ' connection.
        If dt.Rows.Count <= 0 Then
            ' A Return inside the Try still runs the Finally below before the method exits.
            con.Close()
            Return tblFinal
        End If
        Dim isAdj As Boolean = False
        ' TotalOpen is declared outside the loop, so it sums opening balances across all assets,
        ' sold ones included.
        Dim TotalOpen As Decimal = 0
        ' Each asset runs its own register query, bounded only by ToDate, so entries from any
        ' earlier date count toward its book value.
        For Each dr As DataRow In dt.Rows
            isAdj = False
            Dim dtAsset As New DataTable
            ' Register rows are matched by AssetAcName equal to the master AssetName, not by Id,
            ' and TranDate <= ToDate includes ToDate itself.
            query = "SELECT TranType, Amount from AssetRegister WHERE AssetAcName = @AssetAccount AND TranDate <= @ToDate order by id asc"
            Using cmdFetchJE As New SqlCeCommand(query, con)
                cmdFetchJE.Parameters.AddWithValue("ToDate", ToDate)
                cmdFetchJE.Parameters.AddWithValue("AssetAccount", dr("AssetName").ToString)
                Using da As New SqlCeDataAdapter(cmdFetchJE)
                    da.Fill(dtAsset)
                End Using
            End Using
            ' Total starts at zero for each asset. Rows are applied in register Id order, though
            ' only their sum matters.
            Dim Total As Decimal = 0
            For Each drAsset As DataRow In dtAsset.Rows
                ' Opening balance and appreciation add, and depreciation subtracts. For example,
                ' 10000 opening plus 500 appreciated minus 1500 depreciated gives 9000. Any other
                ' TranType is ignored.
                Select Case drAsset("TranType").ToString
                    Case "Opening Balance"
                        ' Opening balances add to this asset's Total and also to the shared
                        ' TotalOpen used for the summary row.
                        Total = Total + Val(drAsset("Amount"))
                        TotalOpen = TotalOpen + Val(drAsset("Amount"))
                    Case "Appreciate"
                        Total = Total + Val(drAsset("Amount"))
                    Case "Depreciate"
                        Total = Total - Val(drAsset("Amount"))
                    ' A single Sale row removes the asset from the list, whatever its remaining
                    ' total.
                    Case "Sale"
                        isAdj = True
                End Select
            Next
            ' Only a positive total from an unsold asset is listed, marked "A".
            If Total > 0 And isAdj = False Then
                ' And evaluates both sides, which with two Booleans gives the same result as
                ' AndAlso. An unsold asset at 9000 is listed; one at zero or below is not.
                tblFinal.Rows.Add(dr("AssetName").ToString, Total, "A")
            End If
        Next
        ' The summary row is added only when the combined opening balances are above zero.
        If TotalOpen > 0 Then
            ' For example, openings of 10000 and 5000 give one 15000 row, even when one of those
            ' assets has been sold.
            tblFinal.Rows.Add("OpeningBalance", TotalOpen, "O")
        End If
        Finally
            con.Close()
        End Try
        Return tblFinal
    End Function
End Class
