' Read-only lookups and one settings write against a SQL Server Compact database, as part of a
' partial module whose module-level _connection they share. Each lookup opens _connection only if
' it is closed, runs one or more parameterized queries, reads at most the first row, and closes
' the reader but leaves the connection open for the next caller. Balances come out as summed
' credits minus summed debits, and stock value as a weighted average cost that falls back to the
' product's purchase price. SaveVideoDeviceId instead opens its own connection and transaction, so
' its update commits apart from _connection.
Imports System.Data.SqlServerCe

Partial Module BillingData

    ''' <summary>
    ''' Returns credit minus debit over non-deleted AccountRegister rows for this account id and
    ''' account type. Rows count when dated before TranDate plus one day, so a midnight TranDate
    ''' includes the whole of that day. SUPPLIER accounts use three queries that move some
    ''' transaction types to the opposite side. Every other type uses one query with the columns
    ''' taken as stored.
    ''' </summary>
    Public Function GetAccountBalance(AId As String, AcType As String, TranDate As Date) As Decimal

        Dim rtnValue As Decimal
        If _connection.State = ConnectionState.Closed Then _connection.Open()
        Dim selCmd As String
        Dim dbCmd As SqlCeCommand
        Dim dbReader As SqlCeDataReader
        Dim credit As Decimal = 0, debit As Decimal = 0
        ' SUPPLIER totals are built in three steps. The first query sums both columns for every
        ' transaction type except the listed purchase, payment, return and expense types. The
        ' second adds the CrAmt of payment and return types to debit. The third adds the DrAmt of
        ' purchase, indirect expense and PR Payment rows to credit. Example: a Purchase with DrAmt
        ' 1000 and a Purchase Payment with CrAmt 400 give credit 1000 and debit 400, so the result
        ' is 600.
        If AcType = "SUPPLIER" Then
            selCmd = "Select Sum(CrAmt) As Credit, Sum(DrAmt) As Debit from AccountRegister WHERE TranDate < @TranDate and AccountType = @AcType And AccountId = @AccountId And Deleted = 0" & _
            " and NOT TranType = 'Indirect Expense' and NOT TranType = 'Indirect Exp Payment' and Not TranType = 'Purchase' AND Not TranType = 'Payments' AND Not TranType = 'Purchase Payment' and NOT TranType = 'Purchase Return' and NOT TranType = 'PR Payment' and NOT TranType = 'PO Payment'"
            dbCmd = New SqlCeCommand(selCmd, _connection)
            dbCmd.Parameters.AddWithValue("@AcType", AcType)
            dbCmd.Parameters.AddWithValue("@AccountId", AId)
            ' The cutoff is one day past TranDate and the query compares with strict less-than.
            ' Any row dated on TranDate at any time of day is therefore counted when TranDate has
            ' no time part.
            dbCmd.Parameters.AddWithValue("@TranDate", TranDate.AddDays(1))
            dbReader = dbCmd.ExecuteReader
            ' SUM over zero matching rows still returns one row, with NULLs in it. The DBNull
            ' checks leave the totals at zero in that case instead of failing in CDec.
            If dbReader.Read Then
                If dbReader("Credit") IsNot DBNull.Value Then credit = CDec(dbReader("Credit"))
                If dbReader("Debit") IsNot DBNull.Value Then debit = CDec(dbReader("Debit"))
            End If
            dbReader.Close()
            selCmd = "Select Sum(CrAmt) As Credit from AccountRegister WHERE TranDate < @TranDate and AccountType = @AcType And AccountId = @AccountId And Deleted = 0 and (TranType = 'Payments' OR TranType = 'Purchase Payment' OR TranType = 'Purchase Return' OR TranType = 'PO Payment' OR TranType = 'Indirect Exp Payment')"
            dbCmd = New SqlCeCommand(selCmd, _connection)
            dbCmd.Parameters.AddWithValue("@AcType", AcType)
            dbCmd.Parameters.AddWithValue("@AccountId", AId)
            dbCmd.Parameters.AddWithValue("@TranDate", TranDate.AddDays(1))
            dbReader = dbCmd.ExecuteReader
            If dbReader.Read Then
                ' The CrAmt of these types is added to debit, not credit. This swap is what makes
                ' supplier payments reduce the balance.
                If dbReader("Credit") IsNot DBNull.Value Then debit += CDec(dbReader("Credit"))
            End If
            dbReader.Close()
            selCmd = "Select Sum(DrAmt) As Debit from AccountRegister WHERE TranDate < @TranDate and AccountType = @AcType And AccountId = @AccountId And Deleted = 0 and (TranType = 'Indirect Expense' OR TranType = 'Purchase' OR TranType = 'PR Payment')"
            dbCmd = New SqlCeCommand(selCmd, _connection)
            dbCmd.Parameters.AddWithValue("@AcType", AcType)
            dbCmd.Parameters.AddWithValue("@AccountId", AId)
            dbCmd.Parameters.AddWithValue("@TranDate", TranDate.AddDays(1))
            dbReader = dbCmd.ExecuteReader
            If dbReader.Read Then
                ' The DrAmt of purchases and expenses is added to credit. A purchase therefore
                ' raises the supplier balance.
                If dbReader("Debit") IsNot DBNull.Value Then credit += CDec(dbReader("Debit"))
            End If
            dbReader.Close()
            dbReader.Dispose() : dbCmd.Dispose()
            rtnValue = credit - debit
        Else
            ' For non-supplier accounts every transaction type counts on its own side. Example:
            ' CrAmt totals 500 and DrAmt totals 200, so the balance is 300.
            selCmd = "Select Sum(CrAmt) As Credit, Sum(DrAmt) As Debit from AccountRegister WHERE TranDate < @TranDate and AccountType = @AcType And AccountId = @AccountId And Deleted = 0"
            dbCmd = New SqlCeCommand(selCmd, _connection)
            dbCmd.Parameters.AddWithValue("@AcType", AcType)
            dbCmd.Parameters.AddWithValue("@AccountId", AId)
            dbCmd.Parameters.AddWithValue("@TranDate", TranDate.AddDays(1))
            dbReader = dbCmd.ExecuteReader
            If dbReader.Read Then
                If dbReader("Credit") IsNot DBNull.Value Then credit = CDec(dbReader("Credit"))
                If dbReader("Debit") IsNot DBNull.Value Then debit = CDec(dbReader("Debit"))
            End If
            dbReader.Close() : dbReader.Dispose() : dbCmd.Dispose()
            rtnValue = credit - debit
        End If
        Return rtnValue

    End Function

    ''' <summary>
    ''' Returns True when no AttendanceRegister row exists for this reference and reference id on
    ''' the same calendar day. DATEDIFF(day, ...) = 0 compares dates only, so the time parts of
    ''' AttDate and ADate do not matter. A matching row whose Id is NULL also counts as unmarked.
    ''' </summary>
    Public Function IsAttendanceUnmarked(RefId As String, Ref As String, ADate As Date) As Boolean
        Dim rtnValue As Boolean
        If _connection.State = ConnectionState.Closed Then _connection.Open()
        Dim selCmd As String = "Select Id from AttendanceRegister where ReferenceId = @ReferenceId And Reference = @Reference And DATEDIFF(day, AttDate, @AttDate)= 0"
        Dim dbCmd As New SqlCeCommand(selCmd, _connection)
        dbCmd.Parameters.AddWithValue("ReferenceId", RefId)
        dbCmd.Parameters.AddWithValue("Reference", Ref)
        dbCmd.Parameters.AddWithValue("AttDate", ADate)
        Dim dbReader As SqlCeDataReader = dbCmd.ExecuteReader
        If dbReader.Read AndAlso dbReader("Id") IsNot DBNull.Value Then
            dbReader.Close() : rtnValue = False
        Else
            dbReader.Close() : dbReader.Dispose()
            rtnValue = True
        End If
        Return rtnValue
    End Function
    ''' <summary>
    ''' Returns the number of ACTIVE, non-deleted subscriptions for the member id, as a string.
    ''' COUNT always yields a row, so the result is normally digits such as "0". The empty string
    ''' appears only if no row or a NULL comes back. The User parameter is reused as scratch and
    ''' does not change the caller's variable.
    ''' </summary>
    Public Function GetActiveSubscriptionCount(User As String) As String

        Dim rtnValue As String
        If _connection.State = ConnectionState.Closed Then _connection.Open()
        Dim selCmd As String = "Select Count(Id) As Expr1 from SubscriptionRegister where MemId = @MemId And Status = 'ACTIVE' and Deleted = 0"
        Dim dbCmd As New SqlCeCommand(selCmd, _connection)
        dbCmd.Parameters.AddWithValue("MemId", User)
        Dim dbReader As SqlCeDataReader = dbCmd.ExecuteReader
        If dbReader.Read AndAlso dbReader("Expr1") IsNot DBNull.Value Then
            User = dbReader("Expr1").ToString : dbReader.Close() : rtnValue = User
        Else
            dbReader.Close() : User = String.Empty : rtnValue = User
        End If
        Return rtnValue
    End Function
    ''' <summary>
    ''' Looks up MsgFormat for a template type. A missing row gives an empty string. A row whose
    ''' MsgFormat is NULL leaves type untouched, so the input type string is returned.
    ''' </summary>
    Public Function GetEmailTemplateFormat(type As String) As String

        If _connection.State = ConnectionState.Closed Then _connection.Open()
        Dim selCmd As String = "select MsgFormat from EmailTemplates where Type = @Type"
        Dim dbCmd As New SqlCeCommand(selCmd, _connection)
        dbCmd.Parameters.AddWithValue("@Type", type)
        Dim dbReader As SqlCeDataReader = dbCmd.ExecuteReader
        If dbReader.Read Then
            If dbReader.GetValue(0) IsNot DBNull.Value Then
                type = dbReader.GetValue(0).ToString
            End If
        Else
            type = String.Empty
        End If
        dbReader.Close()
        Return type
    End Function
    ''' <summary>
    ''' Stock on hand is total CrQty minus total DrQty across non-deleted ItemRegister rows for the
    ''' item. Example: 50 received and 20 issued give 30. No rows give 0.
    ''' </summary>
    Public Function GetItemStockBalance(pId As String) As Decimal

        Dim openingStock As Decimal = 0, ProdOut As Decimal = 0
        If _connection.State = ConnectionState.Closed Then _connection.Open()
        Dim selCmd As String = "select Sum(CrQty) AS Credit, Sum(DrQty) AS Debit from ItemRegister WHERE ItemId = @ItemId and Deleted = 0"
        Dim dbCmd As New SqlCeCommand(selCmd, _connection)
        dbCmd.Parameters.AddWithValue("@ItemId", pId)
        Dim dbReader As SqlCeDataReader = dbCmd.ExecuteReader
        If dbReader.Read Then
            If dbReader("Credit") IsNot DBNull.Value Then
                openingStock = CDec(dbReader("Credit"))
            End If
            If dbReader("Debit") IsNot DBNull.Value Then
                ProdOut = CDec(dbReader("Debit"))
            End If
        End If
        dbReader.Close() : dbCmd.Dispose()
        Return openingStock - ProdOut
    End Function

    ''' <summary>
    ''' Reads VideoDeviceId from the first AppSettings row. The value passed in is not used as a
    ''' default: 0 is returned when there is no row or the column is NULL.
    ''' </summary>
    Public Function GetVideoDeviceId(inputIndex As Integer) As Integer

        If _connection.State = ConnectionState.Closed Then _connection.Open()
        Dim selCmd As String = "Select VideoDeviceId from AppSettings"
        Dim dbCmd As New SqlCeCommand(selCmd, _connection)
        Dim dbReader As SqlCeDataReader = dbCmd.ExecuteReader
        If dbReader.Read AndAlso dbReader("VideoDeviceId") IsNot DBNull.Value Then
            inputIndex = CInt(dbReader("VideoDeviceId"))
            dbReader.Close()
            Return inputIndex
        Else
            dbReader.Close() : Return 0
        End If
    End Function
    ''' <summary>
    ''' The UPDATE has no WHERE clause, so it sets VideoDeviceId on every AppSettings row. It runs
    ''' on a fresh connection inside a transaction. CommitMode.Immediate flushes the change to the
    ''' database file at commit.
    ''' </summary>
    Public Sub SaveVideoDeviceId(inputIndex As Integer)

        Using newConnection As New SqlCeConnection(GetConnectionString())
            newConnection.Open()
            Dim trans As SqlCeTransaction = newConnection.BeginTransaction
            Using dbCmd As New SqlCeCommand
                dbCmd.Transaction = trans
                dbCmd.Connection = newConnection
                dbCmd.CommandType = CommandType.Text
                dbCmd.CommandText = "Update AppSettings SET VideoDeviceId = @VideoDeviceId"
                dbCmd.Parameters.AddWithValue("VideoDeviceId", inputIndex)
                Try
                    dbCmd.ExecuteNonQuery() : trans.Commit(CommitMode.Immediate)
                    newConnection.Close()
                Catch ex As Exception
                    trans.Rollback() : newConnection.Close()
                End Try
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' True only when a template row exists for the type, its AutoSend is non-null, and CBool
    ''' converts that value to True. Every other case returns False.
    ''' </summary>
    Public Function IsSmsAutoSend(type As String) As Boolean

        If _connection.State = ConnectionState.Closed Then _connection.Open()
        Dim selCmd As String = "Select AutoSend from SMSTemplates where Type = @Type"
        Dim dbCmd As New SqlCeCommand(selCmd, _connection)
        dbCmd.Parameters.AddWithValue("Type", type)
        Dim dbReader As SqlCeDataReader = dbCmd.ExecuteReader
        If dbReader.Read AndAlso dbReader("AutoSend") IsNot DBNull.Value AndAlso CBool(dbReader("AutoSend")) Then
            dbReader.Close()
            Return True
        Else
            dbReader.Close() : Return False
        End If
    End Function
    ''' <summary>
    ''' Returns StateNo for a state name. If no row matches, the input name itself is returned
    ''' unchanged. A matching row with a NULL StateNo gives "".
    ''' </summary>
    Public Function GetStateNo(StateName As String) As String

        If _connection.State = ConnectionState.Closed Then _connection.Open()
        Dim selCmd As String = "Select StateNo from StateCode where StateName = @StateName"
        Dim dbCmd As New SqlCeCommand(selCmd, _connection)
        dbCmd.Parameters.AddWithValue("StateName", StateName)
        Dim dbReader As SqlCeDataReader = dbCmd.ExecuteReader
        If dbReader.Read Then
            If dbReader("StateNo") IsNot DBNull.Value Then
                StateName = dbReader("StateNo").ToString
            Else
                StateName = ""
            End If
        End If
        dbReader.Close()
        Return StateName
    End Function
    ''' <summary>
    ''' Same lookup pattern as GetStateNo but for StateShortCode. No match returns the input name; a
    ''' NULL code returns "".
    ''' </summary>
    Public Function GetStateShortCode(StateName As String) As String

        If _connection.State = ConnectionState.Closed Then _connection.Open()
        Dim selCmd As String = "Select StateShortCode from StateCode where StateName = @StateName"
        Dim dbCmd As New SqlCeCommand(selCmd, _connection)
        dbCmd.Parameters.AddWithValue("StateName", StateName)
        Dim dbReader As SqlCeDataReader = dbCmd.ExecuteReader
        If dbReader.Read Then
            If dbReader("StateShortCode") IsNot DBNull.Value Then
                StateName = dbReader("StateShortCode").ToString
            Else
                StateName = ""
            End If
        End If
        dbReader.Close()
        Return StateName
    End Function
    ''' <summary>
    ''' Returns the rate as text for a TCS name. No match returns the name passed in; a NULL rate
    ''' returns "".
    ''' </summary>
    Public Function GetTcsRate(TCSName As String) As String

        If _connection.State = ConnectionState.Closed Then _connection.Open()
        Dim selCmd As String = "Select TCSRate from TCSRates where TCSName = @TCSName"
        Dim dbCmd As New SqlCeCommand(selCmd, _connection)
        dbCmd.Parameters.AddWithValue("TCSName", TCSName)
        Dim dbReader As SqlCeDataReader = dbCmd.ExecuteReader
        If dbReader.Read Then
            If dbReader("TCSRate") IsNot DBNull.Value Then
                TCSName = dbReader("TCSRate").ToString
            Else
                TCSName = ""
            End If
        End If
        dbReader.Close()
        Return TCSName
    End Function
    ''' <summary>
    ''' Joins number and short code with a hyphen, for example StateNo "07" and StateShortCode "XY"
    ''' give "07-XY". A missing row or a NULL StateNo returns the input name. Only StateNo is
    ''' checked for NULL.
    ''' </summary>
    Public Function GetStateNoWithShortCode(StateName As String) As String

        If _connection.State = ConnectionState.Closed Then _connection.Open()
        Dim selCmd As String = "Select StateNo, StateShortCode from StateCode where StateName = @StateName"
        Dim dbCmd As New SqlCeCommand(selCmd, _connection)
        dbCmd.Parameters.AddWithValue("StateName", StateName)
        Dim dbReader As SqlCeDataReader = dbCmd.ExecuteReader
        If dbReader.Read Then
            If dbReader("StateNo") IsNot DBNull.Value Then
                StateName = dbReader("StateNo").ToString & "-" & dbReader("StateShortCode").ToString
            End If
        End If
        dbReader.Close()
        Return StateName
    End Function

    ''' <summary>
    ''' Weighted average unit cost as of tDate. The numerator is opening stock value plus purchase
    ''' line totals plus CREDIT adjustment amounts. The denominator is the matching quantities.
    ''' Example: opening 10 units worth 100, plus 30 units purchased for 360, with no adjustments,
    ''' give 460 / 40 = 11.5.
    ''' </summary>
    Public Function GetProductStockValue(prodId As String, tDate As Date) As Decimal

        Dim openingStock As Decimal = 0, opStockValue As Decimal = 0
        Dim purchaseQty As Decimal = 0, purchaseTotal As Decimal = 0
        Dim adjQty As Decimal = 0, adjTotal As Decimal = 0
        Dim totalQty As Decimal, totalValue As Decimal, rtnValue As Decimal
        If _connection.State = ConnectionState.Closed Then _connection.Open()
        Dim selCmd As String = "select OpeningStock, OpStockValue from ProductMaster WHERE Deleted = 0 and Id = @ProductId"
        Dim dbCmd As New SqlCeCommand(selCmd, _connection)
        dbCmd.Parameters.AddWithValue("@ProductId", prodId)
        Dim dbReader As SqlCeDataReader = dbCmd.ExecuteReader
        If dbReader.Read Then
            If dbReader("OpeningStock") IsNot DBNull.Value Then openingStock = CDec(dbReader("OpeningStock"))
            If dbReader("OpStockValue") IsNot DBNull.Value Then opStockValue = CDec(dbReader("OpStockValue"))
        End If
        dbReader.Close()
        ' Purchase lines are joined to their headers so that deleted headers and later dates are
        ' filtered out. Here the date test is inclusive (<=). Each Qty is cast to numeric(18,3)
        ' before summing, so the sum is a decimal with three places.
        selCmd = "Select Sum(CAST(P.Qty as numeric(18,3))) AS Qty, Sum(P.TotalPrice) AS Total from PurchaseParticulars P, ProductPurchases PP WHERE P.PurchaseId = PP.PurchaseId and PP.Deleted = 0 and P.ProductId = @ProductId and PP.PurchaseDate <= @SearchDate"
        dbCmd = New SqlCeCommand(selCmd, _connection)
        dbCmd.Parameters.AddWithValue("@ProductId", prodId)
        dbCmd.Parameters.AddWithValue("@SearchDate", tDate)
        dbReader = dbCmd.ExecuteReader
        If dbReader.Read Then
            If dbReader("Total") IsNot DBNull.Value Then purchaseTotal = CDec(dbReader("Total"))
            If dbReader("Qty") IsNot DBNull.Value Then purchaseQty = CDec(dbReader("Qty"))
        End If
        dbReader.Close()
        selCmd = "Select Sum(Qty) AS Qty, Sum(Amount) AS Total from StockAdjustments WHERE AdjustType = @Type and Deleted = 0 and ProductId = @ProductId and TranDate <= @SearchDate"
        dbCmd = New SqlCeCommand(selCmd, _connection)
        ' Only adjustments typed CREDIT are added to the cost pool. Adjustments of any other type
        ' are ignored here.
        dbCmd.Parameters.AddWithValue("@Type", "CREDIT")
        dbCmd.Parameters.AddWithValue("@ProductId", prodId)
        dbCmd.Parameters.AddWithValue("@SearchDate", tDate)
        dbReader = dbCmd.ExecuteReader
        If dbReader.Read Then
            If dbReader("Total") IsNot DBNull.Value Then adjTotal = CDec(dbReader("Total"))
            If dbReader("Qty") IsNot DBNull.Value Then adjQty = CDec(dbReader("Qty"))
        End If
        dbReader.Close()
        totalValue = purchaseTotal + adjTotal + opStockValue
        totalQty = purchaseQty + adjQty + openingStock
        rtnValue = 0
        ' A weighted average is only taken when the accumulated value is positive. Otherwise the
        ' product's PurchasePrice is used, and if that is missing or NULL the result stays 0.
        If totalValue > 0 Then
            rtnValue = totalValue / totalQty
        Else
            selCmd = "Select PurchasePrice from ProductMaster WHERE Id = @ProductId and Deleted = 0"
            dbCmd = New SqlCeCommand(selCmd, _connection)
            dbCmd.Parameters.AddWithValue("@ProductId", prodId)
            dbReader = dbCmd.ExecuteReader
            If dbReader.Read Then
                If dbReader("PurchasePrice") IsNot DBNull.Value Then rtnValue = CDec(dbReader("PurchasePrice"))
            End If
            dbReader.Close()
        End If
        dbCmd.Dispose()
        Return rtnValue
    End Function
End Module
