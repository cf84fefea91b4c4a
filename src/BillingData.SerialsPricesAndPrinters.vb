' Reads single values and small record sets from a SQL Server Compact database for billing
' screens. It covers city-to-state lookups, client credit limits and mobile lookups, product
' types, latest purchase prices, serial expiry dates, per-serial stock balances and print and
' header settings, and it also builds the list of installed printers. Each query method opens the
' shared module connection _connection if it is closed, runs its command and closes its reader,
' but leaves the connection open for the next caller. When no row or a NULL is found, the lookups
' return a fallback value (empty string, "0" or Nothing) instead of throwing. Printer setup needs
' AddPrinterColumns to run before LoadPrinters, which fills PrinterTable and sets IsReady.
Imports System.Management
Imports System.Data.SqlServerCe

Partial Module BillingData

    ''' <summary>
    ''' Returns the StateName of the first CityMaster row matching the city, or an empty string when
    ''' there is no match or the state is NULL. The parameter is reused to hold the result.
    ''' </summary>
    Public Function GetStateByCity(ByVal CityName As String) As String
        If _connection.State = ConnectionState.Closed Then _connection.Open()
        Dim selectQuery = "Select StateName from CityMaster where CityName = @CityName"
        Dim cmd As SqlCeCommand = New SqlCeCommand(selectQuery, _connection)
        cmd.Parameters.AddWithValue("@CityName", CityName)
        Dim rd As SqlCeDataReader = cmd.ExecuteReader
        If rd.Read Then
            If rd("StateName") IsNot DBNull.Value Then
                CityName = rd("StateName").ToString
            Else : CityName = String.Empty
            End If
        Else : CityName = String.Empty
        End If
        rd.Close()
        Return CityName
    End Function

    ''' <summary>
    ''' Returns the client's credit limit as text from a non-deleted ClientRegister row. A missing
    ''' client and a NULL limit both give "0", so callers cannot tell the two apart.
    ''' </summary>
    Public Function GetClientCreditLimit(ByVal CId As String) As String
        If _connection.State = ConnectionState.Closed Then _connection.Open()
        Dim selectQuery = "Select CreditLimit from ClientRegister where ClientId = @ClientId and Deleted = 0"
        Dim cmd As SqlCeCommand = New SqlCeCommand(selectQuery, _connection)
        cmd.Parameters.AddWithValue("ClientId", CId)
        Dim rd As SqlCeDataReader = cmd.ExecuteReader
        If rd.Read Then
            If rd("CreditLimit") IsNot DBNull.Value Then
                CId = rd("CreditLimit").ToString
            Else : CId = "0"
            End If
        Else : CId = "0"
        End If
        rd.Close()
        Return CId
    End Function

    ''' <summary>
    ''' The incoming printType value is always overwritten, so the argument only acts as a holder
    ''' for the result. The result is PrintInvType from the first AppSettings row, or an empty
    ''' string when there is no row or the value is NULL.
    ''' </summary>
    Public Function GetPrintInvoiceType(ByVal printType As String) As String

        If _connection.State = ConnectionState.Closed Then _connection.Open()
        Dim selectQuery = "Select PrintInvType from AppSettings"
        Dim cmd As SqlCeCommand = New SqlCeCommand(selectQuery, _connection)

        Dim rd As SqlCeDataReader = cmd.ExecuteReader
        If rd.Read Then
            If rd("PrintInvType") IsNot DBNull.Value Then
                printType = rd("PrintInvType").ToString
            Else
                printType = String.Empty
            End If
        Else
            printType = String.Empty
        End If
        rd.Close()
        Return printType

    End Function

    ''' <summary>
    ''' True when at least one AccountRegister row exists for this account type, account id and
    ''' transaction id with TranType fixed to "OPENING BALANCE". The reader is closed in both
    ''' branches before the result is returned.
    ''' </summary>
    Public Function HasOpeningBalance(ByVal AccountType As String, ByVal AccountId As String, ByVal TranId As String) As Boolean
        If _connection.State = ConnectionState.Closed Then _connection.Open()
        Dim selectQuery = "Select Id from AccountRegister WHERE AccountType = @AccountType And AccountId = @AccountId And TranType = @TranType And TranId = @TranId"
        Dim cmd As SqlCeCommand = New SqlCeCommand(selectQuery, _connection)
        cmd.Parameters.AddWithValue("@AccountType", AccountType)
        cmd.Parameters.AddWithValue("@AccountId", AccountId)
        cmd.Parameters.AddWithValue("@TranType", "OPENING BALANCE")
        cmd.Parameters.AddWithValue("@TranId", TranId)
        Dim rd As SqlCeDataReader = cmd.ExecuteReader

        If rd.Read Then
            rd.Close()
            HasOpeningBalance = True
        Else : rd.Close()
            HasOpeningBalance = False
        End If
        Return HasOpeningBalance
    End Function

    ''' <summary>
    ''' Looks up ProductType by ProductMaster Id. It gives an empty string for an unknown id or a
    ''' NULL type, with the result carried in the reused ItemId parameter.
    ''' </summary>
    Public Function GetProductType(ByVal ItemId As String) As String
        If _connection.State = ConnectionState.Closed Then _connection.Open()
        Dim selectQuery = "Select ProductType from ProductMaster where Id = @Id"
        Dim cmd As SqlCeCommand = New SqlCeCommand(selectQuery, _connection)
        cmd.Parameters.AddWithValue("Id", ItemId)
        Dim rd As SqlCeDataReader = cmd.ExecuteReader
        If rd.Read Then
            If rd("ProductType") IsNot DBNull.Value Then
                ItemId = rd("ProductType").ToString
            Else : ItemId = String.Empty
            End If
        Else : ItemId = String.Empty
        End If
        rd.Close()
        Return ItemId
    End Function

    ''' <summary>
    ''' Each price starts as an empty string, so a product with no qualifying purchase row returns
    ''' five empty strings instead of Nothing.
    ''' </summary>
    Public Function GetProductPrices(ByVal productId As String) As String()
        Dim mrp_per_qty As String = String.Empty
        Dim min_sale_price As String = String.Empty
        Dim sale_price As String = String.Empty
        Dim sale_price2 As String = String.Empty
        Dim sale_price3 As String = String.Empty
        If _connection.State = ConnectionState.Closed Then _connection.Open()
        ' Takes only the newest non-deleted PURCHASE serial row that has a SalePrice, choosing the
        ' highest Id and then the highest AccountId. Older purchases never contribute prices.
        Dim selectQuery = "Select Top 1 MinSalePrice, SalePrice, MRP, SalePrice2, SalePrice3 from StockSerials where AccountType = 'PURCHASE' and ProductId =@ProductId and Deleted = 0 and SalePrice IS NOT NULL ORDER BY Id DESC, AccountId DESC"
        Dim cmd As SqlCeCommand = New SqlCeCommand(selectQuery, _connection)
        cmd.Parameters.AddWithValue("ProductId", productId)
        Dim rd As SqlCeDataReader = cmd.ExecuteReader
        If rd.Read Then
            If rd("MRP") IsNot DBNull.Value Then : mrp_per_qty = rd("MRP").ToString : End If
            If rd("SalePrice") IsNot DBNull.Value Then : sale_price = rd("SalePrice").ToString : End If
            If rd("MinSalePrice") IsNot DBNull.Value Then : min_sale_price = rd("MinSalePrice").ToString : End If
            If rd("SalePrice2") IsNot DBNull.Value Then : sale_price2 = rd("SalePrice2").ToString : End If
            If rd("SalePrice3") IsNot DBNull.Value Then : sale_price3 = rd("SalePrice3").ToString : End If
        End If
        rd.Close()
        ' The array order differs from the SELECT order: index 0 MRP, 1 MinSalePrice, 2 SalePrice,
        ' 3 SalePrice2, 4 SalePrice3. Callers index by this position, so the order must not
        ' change.
        Dim salesPrice() As String = New String() {mrp_per_qty, min_sale_price, sale_price, sale_price2, sale_price3}
        Return salesPrice
    End Function

    ''' <summary>
    ''' Returns the ExpiryDate text of the first non-deleted StockSerials row for this product and
    ''' serial, or an empty string. Deleted is passed as Boolean False to match the bit column.
    ''' </summary>
    Public Function GetSerialExpiryDate(ByVal productId As String, ByVal serialNo As String) As String
        If _connection.State = ConnectionState.Closed Then _connection.Open()
        Dim ExpDate As String = String.Empty
        Dim selectQuery = "Select ExpiryDate from StockSerials WHERE ProductId = @ProductId and SerialNo = @SerialNo and Deleted = @Deleted"
        Dim cmd As SqlCeCommand = New SqlCeCommand(selectQuery, _connection)
        cmd.Parameters.AddWithValue("ProductId", productId)
        cmd.Parameters.AddWithValue("SerialNo", serialNo)
        cmd.Parameters.AddWithValue("Deleted", False)
        Dim rd As SqlCeDataReader = cmd.ExecuteReader
        If rd.Read Then
            If rd("ExpiryDate") IsNot DBNull.Value Then
                ExpDate = rd("ExpiryDate").ToString
            Else : ExpDate = String.Empty
            End If
        Else : ExpDate = String.Empty
        End If
        rd.Close()
        Return ExpDate
    End Function

    ''' <summary>
    ''' Same lookup as GetSerialExpiryDate, but against one sale invoice line, matched by invoice
    ''' transaction id, line Id and serial number.
    ''' </summary>
    Public Function GetInvoiceSerialExpiry(ByVal Id As String, ByVal serialNo As String, ByVal tranId As String) As String
        If _connection.State = ConnectionState.Closed Then _connection.Open()
        Dim ExpDate As String = String.Empty
        Dim selectQuery = "Select ExpiryDate from SaleInvoiceParticulars WHERE InvTranId = @TranId and Id = @Id and SerialNo = @SerialNo and Deleted = @Deleted"
        Dim cmd As SqlCeCommand = New SqlCeCommand(selectQuery, _connection)
        cmd.Parameters.AddWithValue("TranId", tranId)
        cmd.Parameters.AddWithValue("Id", Id)
        cmd.Parameters.AddWithValue("SerialNo", serialNo)
        cmd.Parameters.AddWithValue("Deleted", False)
        Dim rd As SqlCeDataReader = cmd.ExecuteReader
        If rd.Read Then
            If rd("ExpiryDate") IsNot DBNull.Value Then
                ExpDate = rd("ExpiryDate").ToString
            Else : ExpDate = String.Empty
            End If
        Else : ExpDate = String.Empty
        End If
        rd.Close()
        Return ExpDate
    End Function

    ''' <summary>
    ''' Computes the stock on hand for one product, expiry date and serial by running six separate
    ''' SUM queries and combining them. Every filter must match exactly, so a different expiry date
    ''' for the same serial counts as separate stock.
    ''' </summary>
    Public Function GetSerialStockBalance(ByVal ProductId As String, ByVal ExpiryDate As Date, ByVal SerialNo As String) As Decimal
        Dim purQty As Decimal = 0 : Dim purRetQty As Decimal = 0 : Dim stockCreditQty As Decimal = 0 : Dim stockDebitQty As Decimal = 0 : Dim invQty As Decimal = 0 : Dim saleRetQty As Decimal = 0
        If _connection.State = ConnectionState.Closed Then _connection.Open()
        ' SUM returns NULL when no rows match, which the DBNull check below turns into 0. This
        ' lets an unused movement type contribute nothing.
        Dim selectQuery As String = "Select Sum(Qty) as Expr1 from StockSerials WHERE ProductId = @ProductId and AccountType = @AccountType and ExpiryDate = @ExpiryDate and SerialNo = @SerialNo and Deleted = 0"
        Dim cmd As SqlCeCommand = New SqlCeCommand(selectQuery, _connection)
        cmd.Parameters.AddWithValue("@AccountType", "PURCHASE")
        cmd.Parameters.AddWithValue("@ExpiryDate", ExpiryDate)
        cmd.Parameters.AddWithValue("@SerialNo", SerialNo)
        cmd.Parameters.AddWithValue("@ProductId", ProductId)
        Dim rd As SqlCeDataReader = cmd.ExecuteReader
        If rd.Read Then
            If rd("Expr1") IsNot DBNull.Value Then : purQty = CDec(rd("Expr1")) : End If
        End If
        ' The same reader variable is reused for each query, so it is closed before the next
        ' ExecuteReader. Each command is disposed once its total is read.
        rd.Close() : cmd.Dispose()
        selectQuery = "Select Sum(Qty) as Expr1 from StockSerials WHERE ProductId = @ProductId and AccountType = @AccountType and ExpiryDate = @ExpiryDate and SerialNo = @SerialNo and Deleted = 0"
        Dim cmd2 As SqlCeCommand = New SqlCeCommand(selectQuery, _connection)
        cmd2.Parameters.AddWithValue("@AccountType", "PURCHASE RETURN")
        cmd2.Parameters.AddWithValue("@ExpiryDate", ExpiryDate)
        cmd2.Parameters.AddWithValue("@SerialNo", SerialNo)
        cmd2.Parameters.AddWithValue("@ProductId", ProductId)
        rd = cmd2.ExecuteReader
        If rd.Read Then
            If rd("Expr1") IsNot DBNull.Value Then : purRetQty = CDec(rd("Expr1")) : End If
        End If
        rd.Close() : cmd2.Dispose()
        selectQuery = "Select Sum(Qty) as Expr1 from StockSerials WHERE ProductId = @ProductId and AccountType = @AccountType and ExpiryDate = @ExpiryDate and SerialNo = @SerialNo and Deleted = 0"
        Dim cmd3 As SqlCeCommand = New SqlCeCommand(selectQuery, _connection)
        cmd3.Parameters.AddWithValue("@AccountType", "STOCK ADJUSTMENT CREDIT")
        cmd3.Parameters.AddWithValue("@ExpiryDate", ExpiryDate)
        cmd3.Parameters.AddWithValue("@SerialNo", SerialNo)
        cmd3.Parameters.AddWithValue("@ProductId", ProductId)
        rd = cmd3.ExecuteReader
        If rd.Read Then
            If rd("Expr1") IsNot DBNull.Value Then : stockCreditQty = CDec(rd("Expr1")) : End If
        End If
        rd.Close() : cmd3.Dispose()
        selectQuery = "Select Sum(Qty) as Expr1 from StockSerials WHERE ProductId = @ProductId and AccountType = @AccountType and ExpiryDate = @ExpiryDate and SerialNo = @SerialNo and Deleted = 0"
        Dim cmd4 As SqlCeCommand = New SqlCeCommand(selectQuery, _connection)
        cmd4.Parameters.AddWithValue("@AccountType", "STOCK ADJUSTMENT DEBIT")
        cmd4.Parameters.AddWithValue("@ExpiryDate", ExpiryDate)
        cmd4.Parameters.AddWithValue("@SerialNo", SerialNo)
        cmd4.Parameters.AddWithValue("@ProductId", ProductId)
        rd = cmd4.ExecuteReader
        If rd.Read Then
            If rd("Expr1") IsNot DBNull.Value Then : stockDebitQty = CDec(rd("Expr1")) : End If
        End If
        rd.Close() : cmd4.Dispose()
        ' Sales live in SaleInvoiceParticulars keyed by ItemId, and Qty is converted to
        ' numeric(18,2) before summing. The result therefore carries two decimal places, which
        ' CDec turns into Decimal.
        selectQuery = "Select Sum(CONVERT(numeric(18,2),Qty,2)) as Expr1 from SaleInvoiceParticulars WHERE ItemId = @ProductId and ExpiryDate = @ExpiryDate and SerialNo = @SerialNo and Deleted = 0"
        Dim cmd5 As SqlCeCommand = New SqlCeCommand(selectQuery, _connection)
        cmd5.Parameters.AddWithValue("@ExpiryDate", ExpiryDate)
        cmd5.Parameters.AddWithValue("@SerialNo", SerialNo)
        cmd5.Parameters.AddWithValue("@ProductId", ProductId)
        rd = cmd5.ExecuteReader
        If rd.Read Then
            If rd("Expr1") IsNot DBNull.Value Then : invQty = CDec(rd("Expr1")) : End If
        End If
        rd.Close() : cmd5.Dispose()
        ' Sale returns add back to stock and use the same conversion as invoices.
        selectQuery = "Select Sum(CONVERT(numeric(18,2),Qty,2)) as Expr1 from SaleReturnParticulars WHERE ItemId = @ProductId and ExpiryDate = @ExpiryDate and SerialNo = @SerialNo and Deleted = 0"
        Dim cmd6 As SqlCeCommand = New SqlCeCommand(selectQuery, _connection)
        cmd6.Parameters.AddWithValue("@ExpiryDate", ExpiryDate)
        cmd6.Parameters.AddWithValue("@SerialNo", SerialNo)
        cmd6.Parameters.AddWithValue("@ProductId", ProductId)
        rd = cmd6.ExecuteReader
        If rd.Read Then
            If rd("Expr1") IsNot DBNull.Value Then : saleRetQty = CDec(rd("Expr1")) : End If
        End If
        rd.Close() : cmd6.Dispose()
        ' Inflows are purchases, adjustment credits and sale returns; outflows are purchase
        ' returns, invoices and adjustment debits. Example: 100 + 5 + 3 - 10 - 40 - 2 = 56. The
        ' result can go negative if outflows exceed inflows.
        GetSerialStockBalance = purQty + stockCreditQty + saleRetQty - purRetQty - invQty - stockDebitQty
    End Function

    ''' <summary>
    ''' Calling this twice on the same table throws, because the column names would be duplicated.
    ''' </summary>
    Public Sub AddPrinterColumns()
        PrinterTable.Columns.Add("Printers", GetType(String))
        PrinterTable.Columns.Add("isDefault", GetType(Boolean))
    End Sub

    ''' <summary>
    ''' PrinterTable must already have the two columns from AddPrinterColumns. If the table or its
    ''' columns are missing, or the printer list fails, the error is caught and IsReady ends False.
    ''' Rows added before a failure stay in the table.
    ''' </summary>
    Public Sub LoadPrinters()
        Try
            ' Each installed printer name becomes one row. The second value is True only when the
            ' name equals the PrinterName of a newly created PrinterSettings, which starts out set
            ' to the system default printer.
            For Each printer As String In System.Drawing.Printing.PrinterSettings.InstalledPrinters
                PrinterTable.Rows.Add(printer, printer = New System.Drawing.Printing.PrinterSettings().PrinterName) '//Adding the Printers to the list
            Next
            ' Sorting isDefault descending puts the default printer first. ToTable then replaces
            ' PrinterTable with a new table in that order, so any code still holding the old table
            ' reference keeps the unsorted rows.
            PrinterTable.DefaultView.Sort = "isDefault DESC"
            PrinterTable = PrinterTable.DefaultView.ToTable
            IsReady = True
        Catch ex As Exception '//Catching all error if any regarding the connection
            IsReady = False
        End Try
    End Sub

    ''' <summary>
    ''' Returns CompanyName from the first CompanySetup row. Unlike the other lookups here, a
    ''' missing row or NULL gives Nothing rather than an empty string.
    ''' </summary>
    Public Function GetCompanyName(ByVal companyName As String) As String
        If _connection.State = ConnectionState.Closed Then _connection.Open()
        Dim selectQuery = "Select CompanyName from CompanySetup"
        Dim cmd As SqlCeCommand = New SqlCeCommand(selectQuery, _connection)

        Dim rd As SqlCeDataReader = cmd.ExecuteReader
        If rd.Read Then
            If rd("CompanyName") IsNot DBNull.Value Then
                companyName = rd("CompanyName").ToString
            Else : companyName = Nothing
            End If
        Else : companyName = Nothing
        End If
        rd.Close()

        Return companyName
    End Function

    ''' <summary>
    ''' The headerType argument is not used in any query.
    ''' </summary>
    Public Function GetHeaderPrintData(ByVal headerType As String) As DataTable
        If _connection.State = ConnectionState.Closed Then _connection.Open()
        Dim default_header_print_setup As Boolean = False
        Dim da As New SqlCeDataAdapter
        Dim cmd As SqlCeCommand
        Dim dt As New DataTable
        Dim selectQuery As String = Nothing

        ' This first query only tests whether HeaderPrintSetup has any row. Its result just sets
        ' the flag and is then discarded.
        selectQuery = "Select GSTCompanyName as CompanyName, GSTAddress as Address from HeaderPrintSetup"
        cmd = New SqlCeCommand(selectQuery, _connection)
        Dim rd As SqlCeDataReader = cmd.ExecuteReader
        If rd.Read Then default_header_print_setup = True
        rd.Close()

        ' When a header setup row exists, the GST fields are aliased to CompanyName and Address.
        ' Otherwise the CompanySetup columns are used directly, so the returned table has the same
        ' two column names either way.
        If default_header_print_setup Then
            selectQuery = "Select GSTCompanyName as CompanyName, GSTAddress as Address from HeaderPrintSetup"
        Else : selectQuery = "Select CompanyName, Address from CompanySetup"
        End If
        cmd = New SqlCeCommand(selectQuery, _connection)

        da.SelectCommand = cmd
        ' Fill returns every row of the chosen table, not only the first.
        da.Fill(dt)
        da.Dispose() : cmd.Dispose()

        Return dt
    End Function

    ''' <summary>
    ''' Finds a non-deleted client by mobile number and returns {FullName, State, GSTIN, Address,
    ''' PriceCategory} in that order. Each missing field, or a missing client, yields an empty
    ''' string.
    ''' </summary>
    Public Function GetClientByMobile(ByVal mobileNo As String) As String()
        Dim clientName As String = String.Empty : Dim state As String = String.Empty : Dim gstin As String = String.Empty : Dim address As String = String.Empty : Dim priceCategory As String = String.Empty
        If _connection.State = ConnectionState.Closed Then _connection.Open()
        Dim selectQuery = "Select FullName, State, GSTIN, Address, PriceCategory from ClientRegister where MobileNo = @MobileNo and Deleted = 0"
        Dim cmd As SqlCeCommand = New SqlCeCommand(selectQuery, _connection)
        cmd.Parameters.AddWithValue("MobileNo", mobileNo)
        Dim rd As SqlCeDataReader = cmd.ExecuteReader
        ' Only the first row the reader returns is used. The query has no ORDER BY, so if several
        ' clients share a mobile number, which one is returned is not fixed.
        If rd.Read Then
            If rd("FullName") IsNot DBNull.Value Then : clientName = rd("FullName").ToString : End If
            If rd("State") IsNot DBNull.Value Then : state = rd("State").ToString : End If
            If rd("GSTIN") IsNot DBNull.Value Then : gstin = rd("GSTIN").ToString : End If
            If rd("Address") IsNot DBNull.Value Then : address = rd("Address").ToString : End If
            If rd("PriceCategory") IsNot DBNull.Value Then : priceCategory = rd("PriceCategory").ToString : End If
        End If
        rd.Close()
        Dim values() As String = New String() {clientName, state, gstin, address, priceCategory}
        Return values
    End Function

End Module
