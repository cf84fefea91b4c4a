' Looks up per-product purchase costs in a SQL Server Compact database through the shared
' _connection, which each function opens if it is closed and leaves open. GetLatestPurchasePrice
' and GetPurchasePriceWithIgst read the purchase line with the highest purchase Id dated on or
' before the search date, and fall back to ProductMaster.PurchasePrice. GetAverageUnitCost pools
' opening stock, all purchases with IGST added, and CREDIT stock adjustments into one weighted
' rate. HasCompanySetup reports whether CompanySetup holds any row.
Imports System.Data.SqlServerCe

Partial Module BillingData

    Function GetLatestPurchasePrice(productId As String, searchDate As Date) As Decimal
        ' Nothing on a Decimal is 0, so the function returns 0 when neither query yields a
        ' non-null price.
        GetLatestPurchasePrice = Nothing

        If _connection.State = ConnectionState.Closed Then _connection.Open()

        ' "Latest" means highest ProductPurchases.Id, not latest date. The ordering uses only
        ' PP.Id, so when one purchase has several lines for this product, the query does not fix
        ' which of them is returned.
        Dim sql As String = "Select TOP 1 P.PurchasePrice from PurchaseParticulars P, ProductPurchases PP WHERE P.PurchaseId = PP.PurchaseId and PP.Deleted = 0 and P.Deleted = 0 and P.ProductId = @ProductId and PP.PurchaseDate <= @SearchDate ORDER BY PP.Id DESC"
        Dim cmd As New SqlCeCommand(sql, _connection)
        cmd.Parameters.AddWithValue("@ProductId", productId)
        cmd.Parameters.AddWithValue("@SearchDate", searchDate)
        Dim reader As SqlCeDataReader = cmd.ExecuteReader
        If reader.Read() Then
            ' A null price on the newest row goes straight to the ProductMaster fallback; older
            ' purchases are not tried.
            If reader("PurchasePrice") IsNot DBNull.Value Then
                GetLatestPurchasePrice = reader("PurchasePrice")
                reader.Close()
                Exit Function
            End If
        End If
        reader.Close()

        'If nothing found the above, find the purchase rate from Product master
        sql = "Select PurchasePrice from ProductMaster WHERE Id = @ProductId and Deleted = 0"
        cmd = New SqlCeCommand(sql, _connection)
        cmd.Parameters.AddWithValue("@ProductId", productId)
        reader = cmd.ExecuteReader
        If reader.Read Then
            If reader("PurchasePrice") IsNot DBNull.Value Then
                GetLatestPurchasePrice = reader("PurchasePrice")
            End If
        End If
        reader.Close()
        cmd.Dispose()
    End Function

    Function GetAverageUnitCost(productId As String, searchDate As Date) As Decimal
        If _connection.State = ConnectionState.Closed Then _connection.Open()

        ' A missing or deleted product leaves opening stock and value at 0.
        Dim sql As String = "select OpeningStock, OpStockValue from ProductMaster WHERE Deleted = 0 and Id = @ProductId"
        Dim cmd As New SqlCeCommand(sql, _connection)
        cmd.Parameters.AddWithValue("@ProductId", productId)
        Dim reader As SqlCeDataReader = cmd.ExecuteReader

        Dim openingStock As Decimal = Nothing
        Dim openingValue As Decimal = Nothing

        If reader.Read Then
            If reader("OpeningStock") IsNot DBNull.Value Then
                openingStock = reader("OpeningStock")
            End If
            If reader("OpStockValue") IsNot DBNull.Value Then
                openingValue = reader("OpStockValue")
            End If
        End If
        reader.Close()

        Dim dt As New DataTable
        Dim adapter As New SqlCeDataAdapter

        ' This takes every purchase line up to searchDate, not only the latest, so the result is a
        ' cumulative average.
        sql = "Select P.Qty, P.TotalPrice, P.IGSTRate from PurchaseParticulars P, ProductPurchases PP WHERE P.PurchaseId = PP.PurchaseId and PP.Deleted = 0 and P.Deleted = 0 and P.ProductId = @ProductId and PP.PurchaseDate <= @SearchDate"
        cmd = New SqlCeCommand(sql, _connection)
        cmd.Parameters.AddWithValue("@ProductId", productId)
        cmd.Parameters.AddWithValue("@SearchDate", searchDate)
        adapter.SelectCommand = cmd
        adapter.Fill(dt)

        Dim gstRate As Decimal = Nothing
        Dim earlierIGST As String = String.Empty
        Dim purchaseQty As Decimal = Nothing
        Dim purchaseAmount As Decimal = Nothing

        If dt.Rows.Count > 0 Then
            For Each row As DataRow In dt.Rows
                ' The reset keeps a row without an IGST rate from adding the previous row's tax.
                gstRate = Nothing
                earlierIGST = String.Empty
                earlierIGST = row("IGSTRate").ToString()
                ' A null IGSTRate gives "" from ToString, so no tax is added. Example: TotalPrice
                ' 1000 at IGSTRate 18 adds 1000 + 180 = 1180 to purchaseAmount.
                If earlierIGST <> "" And earlierIGST <> Nothing Then
                    gstRate = CDec(earlierIGST) / 100
                    gstRate = CDec(row("TotalPrice")) * gstRate
                End If
                purchaseAmount = purchaseAmount + (CDec(row("TotalPrice")) + gstRate)
                purchaseQty = purchaseQty + CDec(row("Qty"))
            Next
        End If

        'find out the total credit adjustments up to the search date
        Dim adjQty As Decimal = Nothing
        Dim adjTotal As Decimal = Nothing
        ' SUM over no matching rows still returns one row of nulls, which the DBNull checks below
        ' turn into zeros.
        sql = "Select Sum(Qty) AS Qty, Sum(Amount) AS Total from StockAdjustments WHERE AdjustType = @Type and Deleted = 0 and ProductId = @ProductId and TranDate <= @SearchDate"
        cmd = New SqlCeCommand(sql, _connection)

        ' Only CREDIT adjustments add to value and quantity; any other AdjustType is ignored here.
        cmd.Parameters.AddWithValue("@Type", "CREDIT")
        cmd.Parameters.AddWithValue("@ProductId", productId)
        cmd.Parameters.AddWithValue("@SearchDate", searchDate)

        reader = cmd.ExecuteReader

        If reader.Read Then
            If reader("Total") IsNot DBNull.Value Then adjTotal = reader("Total")
            If reader("Qty") IsNot DBNull.Value Then adjQty = reader("Qty")
        End If
        reader.Close()


        'End of calculating adjustments

        'Let's find the stock rate
        Dim totalValue As Decimal = purchaseAmount + adjTotal + openingValue
        ' Example: an opening stock of 10 units worth 900, plus 20 purchased units totalling 2000
        ' at 18% IGST (2360), with no adjustments, gives 3260 / 30, or about 108.67 per unit.
        Dim totalQty As Decimal = purchaseQty + adjQty + openingStock
        Dim stockRate As Decimal = Nothing

        ' A zero or negative total value, or a zero quantity, skips the division and uses the
        ' master purchase price, which stays 0 if it is null or missing.
        If totalValue > 0 AndAlso totalQty <> 0 Then
            stockRate = totalValue / totalQty
        Else
            'Find from the product master, the last purchase rate and this is our stock rate

            sql = "Select PurchasePrice from ProductMaster WHERE Id = @ProductId and Deleted = 0"
            cmd = New SqlCeCommand(sql, _connection)
            cmd.Parameters.AddWithValue("@ProductId", productId)
            reader = cmd.ExecuteReader

            If reader.Read Then
                If reader("PurchasePrice") IsNot DBNull.Value Then
                    stockRate = reader("PurchasePrice")
                End If
            End If
            reader.Close()
        End If

        ' Only the last command created is disposed here.
        cmd.Dispose()
        Return stockRate
    End Function

    Function GetPurchasePriceWithIgst(productId As String, searchDate As Date) As Decimal
        GetPurchasePriceWithIgst = Nothing

        If _connection.State = ConnectionState.Closed Then _connection.Open()

        ' The IGST rate comes from the same purchase line as the price, so the tax matches that
        ' line.
        Dim sql As String = "Select TOP 1 P.PurchasePrice, P.IGSTRate from PurchaseParticulars P, ProductPurchases PP WHERE P.PurchaseId = PP.PurchaseId and PP.Deleted = 0 and P.ProductId = @ProductId and PP.PurchaseDate <= @SearchDate ORDER BY PP.Id DESC"
        Dim cmd As New SqlCeCommand(sql, _connection)
        cmd.Parameters.AddWithValue("@ProductId", productId)
        cmd.Parameters.AddWithValue("@SearchDate", searchDate)
        Dim reader As SqlCeDataReader = cmd.ExecuteReader
        If reader.Read() Then
            If reader("PurchasePrice") IsNot DBNull.Value Then

                Dim gstRate As Decimal = Nothing
                Dim igstText As String = String.Empty
                gstRate = Nothing
                igstText = String.Empty
                igstText = reader("IGSTRate").ToString()
                GetPurchasePriceWithIgst = reader("PurchasePrice")
                ' Example: PurchasePrice 50 with IGSTRate 12 gives 50 * 0.12 = 6, so the function
                ' returns 56. An empty rate leaves gstRate at 0 and returns the bare price.
                If igstText <> "" And igstText <> Nothing Then
                    gstRate = CDec(igstText) / 100
                    gstRate = CDec(reader("PurchasePrice")) * gstRate
                End If


                GetPurchasePriceWithIgst = CDec(reader("PurchasePrice")) + gstRate
                reader.Close()
                Exit Function
            End If
        End If
        reader.Close()

        'If nothing found the above, find the purchase rate from Product master
        sql = "Select PurchasePrice from ProductMaster WHERE Id = @ProductId and Deleted = 0"
        cmd = New SqlCeCommand(sql, _connection)
        cmd.Parameters.AddWithValue("@ProductId", productId)
        reader = cmd.ExecuteReader
        If reader.Read Then
            If reader("PurchasePrice") IsNot DBNull.Value Then
                ' The master-price fallback is returned without any IGST added.
                GetPurchasePriceWithIgst = reader("PurchasePrice")
            End If
        End If
        reader.Close()
        cmd.Dispose()
    End Function

    Function HasCompanySetup() As Boolean
        Dim companyExists As Boolean
        If _connection.State = ConnectionState.Closed Then _connection.Open()

        Dim sql As String = "Select CompanyName from CompanySetup"
        ' Any row counts, and CompanyName's value is never examined. The reader is closed in both
        ' branches before the result is set.
        Dim reader As SqlCeDataReader = New SqlCeCommand(sql, _connection).ExecuteReader
        If reader.Read Then ' data exists in CompanySetup then not first run
            reader.Close()
            companyExists = True
        Else
            reader.Close()
            companyExists = False
        End If

        HasCompanySetup = companyExists

    End Function

End Module
