' Computes the figures for an opening-balance report by running aggregate SQL queries against a
' SQL Server Compact database and combining each sum with a fixed sign. Every method opens the one
' shared connection, runs its queries one after another on it, and closes it in a Finally block.
' The methods must therefore be called one at a time, never while another of them holds the
' connection open. Each query sums one account, adjustment, payment or stock category up to the
' end date, or with no date filter at all. A NULL or non-positive sum is skipped, and any other
' sum is added to or subtracted from a running total that is returned as a DataTable of named
' amounts or as a single Decimal.
Imports System.Data.SqlServerCe

''' <summary>
''' Has only Shared members, so callers use it without creating an instance.
''' </summary>
Public Class OpeningBalanceReport
    ''' <summary>
    ''' One connection serves every method and every caller. Opening it while it is already open
    ''' raises InvalidOperationException, so calls must not overlap, whether from two threads or
    ''' from one method here calling another.
    ''' </summary>
    Shared Con As New SqlCeConnection(BillingData.GetConnectionString())
    Shared connstring As String = BillingData.GetConnectionString() ''Database connection string

    ''' <summary>
    ''' Builds up to five rows of net adjustment totals (supplier, customer, staff, bank, cash) from
    ''' records dated on or before ToDate. FromDate is bound to each command, but no query text
    ''' refers to it, so the totals are cumulative rather than limited to the period. Each category
    ''' total starts at zero, is set by its first positive sum, and is then raised or lowered by the
    ''' later sums for that category.
    ''' </summary>
    Friend Shared Function GetAccountAdjustments(FromDate As Date, ToDate As Date) As DataTable
        ' Rows hold AcName as the display label, Amount as the net signed total and Type as the
        ' category key; callers read the columns by these names.
        Dim dt As New DataTable ''Main datatable
        dt.Columns.Add("AcName", GetType(String))
        dt.Columns.Add("Amount", GetType(Decimal))
        dt.Columns.Add("Type", GetType(String))

        ' Open is called before Try, so a failed Open never reaches the Finally Close; every query
        ' below reuses this one open connection.
        Con.Open()
        Try

        ' One running total per category. Each starts at zero, so a category with no matching
        ' records produces no row.
        Dim SPAmount, CPAmount, SPaid, CPaid, BPaid As Decimal
        SPAmount = 0
        CPAmount = 0
        SPaid = 0
        CPaid = 0
        BPaid = 0
        Dim Str As String = String.Empty
        ''' Supplier opening balance
        Str = "SELECT Sum(CrAmt) as CrAmt, Sum(DrAmt) as DrAmt from " _
            & "AccountRegister WHERE AccountType = @AccountType and TranType = @TranType and TranDate <= @ToDate and Deleted = 0"
        ' The supplier opening balance is credit minus debit over the non-deleted OPENING BALANCE
        ' register entries. For example, Cr 5000 and Dr 1200 give SPAmount 3800.
        Using cmd As New SqlCeCommand(Str, Con)
            cmd.Parameters.AddWithValue("FromDate", FromDate)
            cmd.Parameters.AddWithValue("ToDate", ToDate)
            cmd.Parameters.AddWithValue("AccountType", "SUPPLIER")
            cmd.Parameters.AddWithValue("TranType", "OPENING BALANCE")
            Using dr As SqlCeDataReader = cmd.ExecuteReader
                If dr.Read Then
                    ' SUM over no matching rows returns a single NULL value, so this check leaves
                    ' the total at zero instead of letting CDec fail on DBNull.
                    If Not dr("CrAmt") Is DBNull.Value Then
                        ' Only a positive sum is applied; a zero or negative sum is skipped
                        ' entirely and leaves the running total unchanged.
                        If CDec(dr("CrAmt")) > 0 Then
                            SPAmount = CDec(dr("CrAmt"))
                        End If
                    End If
                    If Not dr("DrAmt") Is DBNull.Value Then
                        If CDec(dr("DrAmt")) > 0 Then
                            SPAmount = SPAmount - CDec(dr("DrAmt"))
                        End If
                    End If
                Else
                    ' An aggregate query without GROUP BY returns one row, so Read normally
                    ' succeeds; the Using block disposes the reader on either branch.
                    dr.Close()
                End If
            End Using
        End Using
        ' Supplier credit notes are added. Continuing the example, 300 in credit notes raises
        ' SPAmount from 3800 to 4100.
        Str = "SELECT Sum(AdjAmt) as Expr1 from " _
            & "AccountAdjustments WHERE AccountType = @AccountType and AdjType = @AdjType and AdjDate <= @ToDate and Deleted = 0"
        ''' Credit Note increases the due amount
        Using cmd As New SqlCeCommand(Str, Con)
            cmd.Parameters.AddWithValue("FromDate", FromDate)
            cmd.Parameters.AddWithValue("ToDate", ToDate)
            cmd.Parameters.AddWithValue("AccountType", "SUPPLIER")
            cmd.Parameters.AddWithValue("AdjType", "Credit Note")
            Using dr As SqlCeDataReader = cmd.ExecuteReader
                If dr.Read Then
                    If Not dr("Expr1") Is DBNull.Value Then
                        If CDec(dr("Expr1")) > 0 Then
                            SPAmount = SPAmount + CDec(dr("Expr1"))
                        End If
                    End If
                Else
                    dr.Close()
                End If
            End Using
        End Using
        ' Supplier debit notes are subtracted, so 100 in debit notes brings SPAmount to 4000, the
        ' value reported on the supplier row.
        Str = "SELECT Sum(AdjAmt) as Expr1 from " _
            & "AccountAdjustments WHERE AccountType = @AccountType and AdjType = @AdjType and AdjDate <= @ToDate and Deleted = 0"
        ''' Debit Note reduces the due amount
        Using cmd As New SqlCeCommand(Str, Con)
            cmd.Parameters.AddWithValue("FromDate", FromDate)
            cmd.Parameters.AddWithValue("ToDate", ToDate)
            cmd.Parameters.AddWithValue("AccountType", "SUPPLIER")
            cmd.Parameters.AddWithValue("AdjType", "Debit Note")
            Using dr As SqlCeDataReader = cmd.ExecuteReader
                If dr.Read Then
                    If Not dr("Expr1") Is DBNull.Value Then
                        If CDec(dr("Expr1")) > 0 Then
                            SPAmount = SPAmount - CDec(dr("Expr1"))
                        End If
                    End If
                Else
                    dr.Close()
                End If
            End Using
        End Using

        ' Repeats the supplier arithmetic for AccountType CLIENT and fills CPAmount; a positive
        ' result is customer credit, as the comment below notes.
        Str = "SELECT Sum(CrAmt) as CrAmt, Sum(DrAmt) as DrAmt from " _
            & "AccountRegister WHERE AccountType = @AccountType and TranType = @TranType and TranDate <= @ToDate and Deleted = 0"
        Using cmd As New SqlCeCommand(Str, Con)
            cmd.Parameters.AddWithValue("FromDate", FromDate)
            cmd.Parameters.AddWithValue("ToDate", ToDate)
            cmd.Parameters.AddWithValue("AccountType", "CLIENT")
            cmd.Parameters.AddWithValue("TranType", "OPENING BALANCE")
            Using dr As SqlCeDataReader = cmd.ExecuteReader
                If dr.Read Then
                    If Not dr("CrAmt") Is DBNull.Value Then
                        If CDec(dr("CrAmt")) > 0 Then
                            CPAmount = CDec(dr("CrAmt"))
                        End If
                    End If
                    If Not dr("DrAmt") Is DBNull.Value Then
                        If CDec(dr("DrAmt")) > 0 Then
                            CPAmount = CPAmount - CDec(dr("DrAmt")) '' +ve amount is customer credit amount
                        End If
                    End If
                Else
                    dr.Close()
                End If
            End Using
        End Using
        ' Client credit notes are added to CPAmount.
        Str = "SELECT Sum(AdjAmt) as Expr1 from " _
            & "AccountAdjustments WHERE AccountType = @AccountType and AdjType = @AdjType and AdjDate <= @ToDate and Deleted = 0"
        ''' Credit Note increases the due amount
        Using cmd As New SqlCeCommand(Str, Con)
            cmd.Parameters.AddWithValue("FromDate", FromDate)
            cmd.Parameters.AddWithValue("ToDate", ToDate)
            cmd.Parameters.AddWithValue("AccountType", "CLIENT")
            cmd.Parameters.AddWithValue("AdjType", "Credit Note")
            Using dr As SqlCeDataReader = cmd.ExecuteReader
                If dr.Read Then
                    If Not dr("Expr1") Is DBNull.Value Then
                        If CDec(dr("Expr1")) > 0 Then
                            CPAmount = CPAmount + CDec(dr("Expr1"))
                        End If
                    End If
                Else
                    dr.Close()
                End If
            End Using
        End Using
        ' Client debit notes are subtracted. With opening Cr NULL, Dr 2000 and no notes, the
        ' customer row shows -2000.
        Str = "SELECT Sum(AdjAmt) as Expr1 from " _
            & "AccountAdjustments WHERE AccountType = @AccountType and AdjType = @AdjType and AdjDate <= @ToDate and Deleted = 0"
        ''' Debit Note reduces the due amount
        Using cmd As New SqlCeCommand(Str, Con)
            cmd.Parameters.AddWithValue("FromDate", FromDate)
            cmd.Parameters.AddWithValue("ToDate", ToDate)
            cmd.Parameters.AddWithValue("AccountType", "CLIENT")
            cmd.Parameters.AddWithValue("AdjType", "Debit Note")
            Using dr As SqlCeDataReader = cmd.ExecuteReader
                If dr.Read Then
                    If Not dr("Expr1") Is DBNull.Value Then
                        If CDec(dr("Expr1")) > 0 Then
                            CPAmount = CPAmount - CDec(dr("Expr1"))
                        End If
                    End If
                Else
                    dr.Close()
                End If
            End Using
        End Using
        ' Staff have no opening-balance query. Their total is Credit Amount adjustments minus
        ' Debit Amount adjustments, so 1500 credit and 400 debit give 1100.
        Str = "SELECT Sum(AdjAmt) as Expr1 from " _
            & "AccountAdjustments WHERE AccountType = @AccountType and AdjType = @AdjType and AdjDate <= @ToDate and Deleted = 0"
        ''' staff credit amount increases the due amount
        Using cmd As New SqlCeCommand(Str, Con)
            cmd.Parameters.AddWithValue("FromDate", FromDate)
            cmd.Parameters.AddWithValue("ToDate", ToDate)
            cmd.Parameters.AddWithValue("AccountType", "EMPLOYEE")
            cmd.Parameters.AddWithValue("AdjType", "Credit Amount")
            Using dr As SqlCeDataReader = cmd.ExecuteReader
                If dr.Read Then
                    If Not dr("Expr1") Is DBNull.Value Then
                        If CDec(dr("Expr1")) > 0 Then
                            ' Assigning here is the same as adding, because SPaid is still zero at
                            ' this point. This block must stay before the debit block, or the
                            ' assignment would overwrite the subtraction.
                            SPaid = CDec(dr("Expr1"))
                        End If
                    End If
                Else
                    dr.Close()
                End If
            End Using
        End Using

        Str = "SELECT Sum(AdjAmt) as Expr1 from " _
            & "AccountAdjustments WHERE AccountType = @AccountType and AdjType = @AdjType and AdjDate <= @ToDate and Deleted = 0"
        ''' staff debit amount reduces the due amount
        Using cmd As New SqlCeCommand(Str, Con)
            cmd.Parameters.AddWithValue("FromDate", FromDate)
            cmd.Parameters.AddWithValue("ToDate", ToDate)
            cmd.Parameters.AddWithValue("AccountType", "EMPLOYEE")
            cmd.Parameters.AddWithValue("AdjType", "Debit Amount")
            Using dr As SqlCeDataReader = cmd.ExecuteReader
                If dr.Read Then
                    If Not dr("Expr1") Is DBNull.Value Then
                        If CDec(dr("Expr1")) > 0 Then
                            ' Debits can push SPaid below zero, and a negative total still
                            ' produces a STAFF row.
                            SPaid = SPaid - CDec(dr("Expr1"))
                        End If
                    End If
                Else
                    dr.Close()
                End If
            End Using
        End Using

        ' Bank uses the staff pattern: Credit Amount minus Debit Amount adjustments, kept in
        ' BPaid.
        Str = "SELECT Sum(AdjAmt) as Expr1 from " _
            & "AccountAdjustments WHERE AccountType = @AccountType and AdjType = @AdjType and AdjDate <= @ToDate and Deleted = 0"
        ''' Bank credit adjustments
        Using cmd As New SqlCeCommand(Str, Con)
            cmd.Parameters.AddWithValue("FromDate", FromDate)
            cmd.Parameters.AddWithValue("ToDate", ToDate)
            cmd.Parameters.AddWithValue("AccountType", "BANK")
            cmd.Parameters.AddWithValue("AdjType", "Credit Amount")
            Using dr As SqlCeDataReader = cmd.ExecuteReader
                If dr.Read Then
                    If Not dr("Expr1") Is DBNull.Value Then
                        If CDec(dr("Expr1")) > 0 Then
                            ' As with staff, this assignment relies on BPaid still being zero and
                            ' on running before the debit query.
                            BPaid = CDec(dr("Expr1"))
                        End If
                    End If
                Else
                    dr.Close()
                End If
            End Using
        End Using

        Str = "SELECT Sum(AdjAmt) as Expr1 from " _
            & "AccountAdjustments WHERE AccountType = @AccountType and AdjType = @AdjType and AdjDate <= @ToDate and Deleted = 0"
        ''' Bank debit adjustments
        Using cmd As New SqlCeCommand(Str, Con)
            cmd.Parameters.AddWithValue("FromDate", FromDate)
            cmd.Parameters.AddWithValue("ToDate", ToDate)
            cmd.Parameters.AddWithValue("AccountType", "BANK")
            cmd.Parameters.AddWithValue("AdjType", "Debit Amount")
            Using dr As SqlCeDataReader = cmd.ExecuteReader
                If dr.Read Then
                    If Not dr("Expr1") Is DBNull.Value Then
                        If CDec(dr("Expr1")) > 0 Then
                            BPaid = BPaid - CDec(dr("Expr1"))
                        End If
                    End If
                Else
                    dr.Close()
                End If
            End Using
        End Using

        ' Cash uses the same pattern and keeps its net in CPaid; the credit query must again run
        ' first because it assigns.
        Str = "SELECT Sum(AdjAmt) as Expr1 from " _
                & "AccountAdjustments WHERE AccountType = @AccountType and AdjType = @AdjType and AdjDate <= @ToDate and Deleted = 0"
        ''' Cash credit adjustments
        Using cmd As New SqlCeCommand(Str, Con)
            cmd.Parameters.AddWithValue("FromDate", FromDate)
            cmd.Parameters.AddWithValue("ToDate", ToDate)
            cmd.Parameters.AddWithValue("AccountType", "CASH")
            cmd.Parameters.AddWithValue("AdjType", "Credit Amount")
            Using dr As SqlCeDataReader = cmd.ExecuteReader
                If dr.Read Then
                    If Not dr("Expr1") Is DBNull.Value Then
                        If CDec(dr("Expr1")) > 0 Then
                            CPaid = CDec(dr("Expr1"))
                        End If
                    End If
                Else
                    dr.Close()
                End If
            End Using
        End Using
        Str = "SELECT Sum(AdjAmt) as Expr1 from " _
            & "AccountAdjustments WHERE AccountType = @AccountType and AdjType = @AdjType and AdjDate <= @ToDate and Deleted = 0"
        ''' Cash debit adjustments
        Using cmd As New SqlCeCommand(Str, Con)
            cmd.Parameters.AddWithValue("FromDate", FromDate)
            cmd.Parameters.AddWithValue("ToDate", ToDate)
            cmd.Parameters.AddWithValue("AccountType", "CASH")
            cmd.Parameters.AddWithValue("AdjType", "Debit Amount")
            Using dr As SqlCeDataReader = cmd.ExecuteReader
                If dr.Read Then
                    If Not dr("Expr1") Is DBNull.Value Then
                        If CDec(dr("Expr1")) > 0 Then
                            CPaid = CPaid - CDec(dr("Expr1"))
                        End If
                    End If
                Else
                    dr.Close()
                End If
            End Using
        End Using
        ' Zero totals are left out, so the table holds between zero and five rows, always in
        ' supplier, customer, staff, bank, cash order.
        If SPAmount <> 0 Then
            dt.Rows.Add("Supplier adjustments", SPAmount, "SUPPLIER")
        End If
        If CPAmount <> 0 Then
            ' The queries used CLIENT, but this row's Type is CUSTOMER, so code that filters on
            ' Type must use CUSTOMER.
            dt.Rows.Add("Customer adjustments", CPAmount, "CUSTOMER")
        End If
        If SPaid <> 0 Then
            ' The STAFF row carries the EMPLOYEE adjustment total.
            dt.Rows.Add("Staff adjustments", SPaid, "STAFF")
        End If
        If BPaid <> 0 Then
            dt.Rows.Add("Bank adjustments", BPaid, "BANK")
        End If
        If CPaid <> 0 Then
            dt.Rows.Add("Cash adjustments", CPaid, "CASH")
        End If

        Finally
            ' Closing in Finally leaves the shared connection closed even when a query throws, so
            ' the next method here can open it again.
            Con.Close()
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Builds one row per listed payment mode with the net amount moved through that mode up to
    ''' ToDate. The net is customer and sale receipts minus sale-return refunds, minus supplier
    ''' payments, plus purchase-return refunds, minus staff payments. Unlike the adjustments table,
    ''' every listed mode gets a row even when its total is zero.
    ''' </summary>
    Friend Shared Function GetPaymentModeTotals(FromDate As Date, ToDate As Date) As DataTable
        Dim dt As New DataTable
        dt.Columns.Add("AcName", GetType(String))
        dt.Columns.Add("Amount", GetType(Decimal))

        ' These names must match the stored PaymentMode values exactly. No spaces follow the
        ' commas, so Split yields the names without padding, and the table rows come out in this
        ' order.
        Dim Paymodes As String = "Cheque,Card Payment,Mobile Wallet,Demand Draft,Bank Transfer"
        Dim PayModesAr() As String = Paymodes.Split(","c)

        Dim Opbal As New Decimal
        Opbal = 0

        Con.Open()
        Try
        Dim Str As String = String.Empty
        For Each mode As String In PayModesAr
            ' Resetting per mode keeps one mode's total from carrying into the next row.
            Opbal = 0
            ' Sale and client receipts not tied to a return (ReturnTranId IS NULL) are added.
            Str = "SELECT SUM(Amount) as Expr1 from " _
                & "PaymentRegister WHERE (AccountType = 'SALE' OR AccountType = 'CLIENT') and PaymentMode = @PaymentMode AND TranDate <= @ToDate and ReturnTranId IS NULL"
            Using cmd As New SqlCeCommand(Str, Con)
                cmd.Parameters.AddWithValue("FromDate", FromDate)
                cmd.Parameters.AddWithValue("ToDate", ToDate)
                cmd.Parameters.AddWithValue("PaymentMode", mode)
                Using dr As SqlCeDataReader = cmd.ExecuteReader
                    If dr.Read Then
                        If Not dr("Expr1") Is DBNull.Value Then
                            If CDec(dr("Expr1")) > 0 Then
                                Opbal = Opbal + CDec(dr("Expr1"))  ' Add payments
                            End If
                        End If
                    Else
                        dr.Close()
                    End If
                End Using
            End Using
            ' The same receipts tied to a return are refunds, so they are subtracted.
            Str = "SELECT SUM(Amount) as Expr1 from " _
                & "PaymentRegister WHERE (AccountType = 'SALE' OR AccountType = 'CLIENT') and PaymentMode = @PaymentMode AND TranDate <= @ToDate and NOT ReturnTranId IS NULL"
            Using cmd As New SqlCeCommand(Str, Con)
                cmd.Parameters.AddWithValue("FromDate", FromDate)
                cmd.Parameters.AddWithValue("ToDate", ToDate)
                cmd.Parameters.AddWithValue("PaymentMode", mode)
                Using dr As SqlCeDataReader = cmd.ExecuteReader
                    If dr.Read Then
                        If Not dr("Expr1") Is DBNull.Value Then
                            If CDec(dr("Expr1")) > 0 Then
                                Opbal = Opbal - CDec(dr("Expr1"))  '' Deduct sale return payments
                            End If
                        End If
                    Else
                        dr.Close()
                    End If
                End Using
            End Using
            ''''''' Purchase payments in register
            ''' Except cash payment all other payment modes reduce cash position
            Str = "SELECT SUM(Amount) as Expr1 from " _
                & "PaymentRegister WHERE AccountType = 'SUPPLIER' and PaymentMode = @PaymentMode AND TranDate <= @ToDate and PReturnId IS NULL"
            ' Supplier payments not tied to a purchase return are subtracted.
            Using cmd As New SqlCeCommand(Str, Con)
                cmd.Parameters.AddWithValue("FromDate", FromDate)
                cmd.Parameters.AddWithValue("ToDate", ToDate)
                cmd.Parameters.AddWithValue("PaymentMode", mode)
                Using dr As SqlCeDataReader = cmd.ExecuteReader
                    If dr.Read Then
                        If Not dr("Expr1") Is DBNull.Value Then
                            If CDec(dr("Expr1")) > 0 Then
                                Opbal = Opbal - CDec(dr("Expr1"))
                            End If
                        End If
                    Else
                        dr.Close()
                    End If
                End Using
            End Using
            ' Supplier payments tied to a purchase return (PReturnId set) come back in, so they
            ' are added.
            Str = "SELECT SUM(Amount) as Expr1 from " _
                & "PaymentRegister WHERE AccountType = 'SUPPLIER' and PaymentMode = @PaymentMode AND TranDate <= @ToDate and NOT PReturnId IS NULL"
            Using cmd As New SqlCeCommand(Str, Con)
                cmd.Parameters.AddWithValue("FromDate", FromDate)
                cmd.Parameters.AddWithValue("ToDate", ToDate)
                cmd.Parameters.AddWithValue("PaymentMode", mode)
                Using dr As SqlCeDataReader = cmd.ExecuteReader
                    If dr.Read Then
                        If Not dr("Expr1") Is DBNull.Value Then
                            If CDec(dr("Expr1")) > 0 Then
                                Opbal = Opbal + CDec(dr("Expr1"))  '' Add purchase return payments
                            End If
                        End If
                    Else
                        dr.Close()
                    End If
                End Using
            End Using
            '' payments to staff
            Str = "SELECT SUM(Amount) as Expr1 from " _
                & "PaymentRegister WHERE AccountType = 'EMPLOYEE' and PaymentMode = @PaymentMode AND TranDate <= @ToDate"
            ' Every staff payment in this mode up to ToDate is subtracted; unlike the queries
            ' above, there is no return-linked split.
            Using cmd As New SqlCeCommand(Str, Con)
                cmd.Parameters.AddWithValue("FromDate", FromDate)
                cmd.Parameters.AddWithValue("ToDate", ToDate)
                cmd.Parameters.AddWithValue("PaymentMode", mode)
                Using dr As SqlCeDataReader = cmd.ExecuteReader
                    If dr.Read Then
                        If Not dr("Expr1") Is DBNull.Value Then
                            If CDec(dr("Expr1")) > 0 Then
                                Opbal = Opbal - CDec(dr("Expr1"))
                            End If
                        End If
                    Else
                        dr.Close()
                    End If
                End Using
            End Using
            ' Example for Cheque: 10000 receipts, 500 sale-return refunds, 4000 to suppliers, 200
            ' back from suppliers and 1000 to staff give 10000 - 500 - 4000 + 200 - 1000 = 4700.
            dt.Rows.Add(mode, Opbal)
        Next
        Finally
            ' Closing in Finally leaves the shared connection closed even if a query in the loop
            ' fails partway.
            Con.Close()
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Returns the summed opening stock value of all non-deleted products. Neither date is used in
    ''' the query, so the result is the same for any period; a NULL or non-positive sum yields 0.
    ''' </summary>
    Friend Shared Function GetStockOpeningValue(FromDate As Date, ToDate As Date) As Decimal
        ' Despite the name, dt here is a Decimal running value, not a table.
        Dim dt As Decimal ''Stock value for the period
        dt = 0

        ''''''Passing only todate because the op stock value will be added during the day end process

        Con.Open()
        Try

        Dim Str As String = String.Empty
        ''' Get the opening stock value if exists
        Str = "SELECT SUM(OpStockValue) as Expr1 from ProductMaster WHERE Deleted = 0"
        Using cmd As New SqlCeCommand(Str, Con)
            Using dr As SqlCeDataReader = cmd.ExecuteReader
                If dr.Read Then
                    If Not dr("Expr1") Is DBNull.Value Then
                        If CDec(dr("Expr1")) > 0 Then
                            dt = CDec(dr("Expr1"))
                        End If
                    End If
                Else
                    dr.Close()
                End If
            End Using
        End Using

        Finally
            Con.Close()
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Returns net stock adjustments dated on or before ToDate: non-deleted CREDIT amounts minus
    ''' DEBIT amounts. FromDate is not used. For example, CREDIT 2500 and DEBIT 700 give 1800, and
    ''' DEBIT 700 alone gives -700.
    ''' </summary>
    Friend Shared Function GetStockAdjustmentTotal(FromDate As Date, ToDate As Date) As Decimal
        Dim dt As Decimal ''Stock adjustment value for the period
        dt = 0

        Con.Open()
        Try
        Dim Str As String = String.Empty
        ''' Get the credit stock if exists
        Str = "SELECT SUM(Amount) as Expr1 from StockAdjustments WHERE AdjustType = @AdjustType and TranDate <= @ToDate and Deleted = 0"
        Using cmd As New SqlCeCommand(Str, Con)
            cmd.Parameters.AddWithValue("ToDate", ToDate)
            cmd.Parameters.AddWithValue("AdjustType", "CREDIT")
            Using dr As SqlCeDataReader = cmd.ExecuteReader
                If dr.Read Then
                    If Not dr("Expr1") Is DBNull.Value Then
                        If CDec(dr("Expr1")) > 0 Then
                            ' This assignment relies on dt still being zero, so the CREDIT query
                            ' must run before the DEBIT one.
                            dt = CDec(dr("Expr1"))
                        End If
                    End If
                Else
                    dr.Close()
                End If
            End Using
        End Using
        ''' Deduct the debit stock
        Str = "SELECT SUM(Amount) as Expr1 from StockAdjustments WHERE AdjustType = @AdjustType and TranDate <= @ToDate and Deleted = 0"
        Using cmd As New SqlCeCommand(Str, Con)
            cmd.Parameters.AddWithValue("ToDate", ToDate)
            cmd.Parameters.AddWithValue("AdjustType", "DEBIT")
            Using dr As SqlCeDataReader = cmd.ExecuteReader
                If dr.Read Then
                    If Not dr("Expr1") Is DBNull.Value Then
                        If CDec(dr("Expr1")) > 0 Then
                            dt = dt - CDec(dr("Expr1"))
                        End If
                    End If
                Else
                    dr.Close()
                End If
            End Using
        End Using

        Finally
            Con.Close()
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Returns the net bank opening balance from BankMaster: the sum of Cr balances minus the sum
    ''' of Dr balances. There is no date filter, so both arguments are ignored. For example, Cr
    ''' 20000 and Dr 5000 give 15000, and Dr 5000 alone gives -5000.
    ''' </summary>
    Friend Shared Function GetBankOpeningBalance(FromDate As Date, ToDate As Date) As Decimal
        Dim dt As Decimal ''Bank opening balance
        dt = 0

        Con.Open()
        Try
        Dim Str As String = String.Empty
        ''' Get the credit balance if exists
        Str = "SELECT SUM(OpeningBalance) as Expr1 from BankMaster WHERE BalanceType = @BalanceType"
        Using cmd As New SqlCeCommand(Str, Con)
            ' Cr and Dr must match the stored BalanceType values; a balance with any other type is
            ' counted by neither query.
            cmd.Parameters.AddWithValue("BalanceType", "Cr")
            Using dr As SqlCeDataReader = cmd.ExecuteReader
                If dr.Read Then
                    If Not dr("Expr1") Is DBNull.Value Then
                        If CDec(dr("Expr1")) > 0 Then
                            dt = CDec(dr("Expr1"))
                        End If
                    End If
                Else
                    dr.Close()
                End If
            End Using
        End Using
        ''' Deduct the debit balance
        Str = "SELECT SUM(OpeningBalance) as Expr1 from BankMaster WHERE BalanceType = @BalanceType"
        Using cmd As New SqlCeCommand(Str, Con)
            cmd.Parameters.AddWithValue("BalanceType", "Dr")
            Using dr As SqlCeDataReader = cmd.ExecuteReader
                If dr.Read Then
                    If Not dr("Expr1") Is DBNull.Value Then
                        If CDec(dr("Expr1")) > 0 Then
                            dt = dt - CDec(dr("Expr1"))
                        End If
                    End If
                Else
                    dr.Close()
                End If
            End Using
        End Using

        Finally
            Con.Close()
        End Try
        ' The result can be negative when Dr balances exceed Cr balances.
        Return dt
    End Function
End Class
