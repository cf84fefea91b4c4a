' Values stock on hand as of a date and splits the total into positive and negative stock.
' BuildStockValuation opens the shared connection and loads several shared tables: item movements,
' cost layers from purchases, credit adjustments and opening stock, and master prices. It then
' computes each product's balance and value. GetItemBalance and GetItemValuation read those shared
' tables, so they give correct figures only after BuildStockValuation has refilled them in the
' same call.
Imports System.Data.SqlServerCe

Public Class StockValuationReport

    ''' <summary>
    ''' One connection is shared by every call. BuildStockValuation opens it and its Finally closes
    ''' it, so calls must not overlap.
    ''' </summary>
    Shared cn As New SqlCeConnection(BillingData.GetConnectionString())
    Shared sq As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Cost layers, one row per purchase line, credit adjustment or opening stock. Each row holds a
    ''' unit rate, a quantity and the StockTrackerId used for ordering.
    ''' </summary>
    Shared dt As New DataTable
    ''' <summary>
    ''' Item register movements up to the report date, summed per item by GetItemBalance.
    ''' </summary>
    Shared dtTrues As New DataTable
    ''' <summary>
    ''' Master prices and opening stock, used for opening-stock layers and as the fallback rate for
    ''' products with no layers.
    ''' </summary>
    Shared dtINR As New DataTable

    ''' <summary>
    ''' Overwritten by each GetItemBalance call, so they hold only the last product's figures.
    ''' </summary>
    Shared crqty As Decimal = 0
    Shared drqty As Decimal = 0
    Shared netqty As Decimal = 0

    'Code for stock report & stock valuation starts'
    Friend Shared Function BuildStockValuation(fromDate As Date, toDate As Date) As DataTable
        Dim dtResult As New DataTable
        dtResult.Columns.Add("AcName", GetType(String))
        dtResult.Columns.Add("Amount", GetType(Decimal))
        dtResult.Columns.Add("Type", GetType(String))
        Dim amount As Decimal = 0
        cn.Open()
        Try
        Dim dtProducts As New DataTable
        dtTrues = New DataTable
        dt = New DataTable
        Dim sql As String = String.Empty
        ' Only these products get a row, and their Balance and Valuation are filled later by
        ' position.
        sql = "Select Id, ProductName, ProductCode, LocationRack, UoM from ProductMaster where Type = @Type and Deleted = 0 and InternalProduct = 0 Order By Id Desc"

        Using cmd As New SqlCeCommand(sql, cn)
            cmd.Parameters.AddWithValue("Type", "Product")
            Using da As New SqlCeDataAdapter(cmd)
                da.Fill(dtProducts)
            End Using
        End Using
        dtProducts.Columns.Add("Balance", GetType(Decimal))
        dtProducts.Columns.Add("Valuation", GetType(Decimal))
        Dim closingbalance As Decimal = 0
        Dim stockvalue As Decimal = 0
        Dim z As Integer = 0
        ' The bound is toDate plus one day with a strict less-than, so movements at any time on
        ' toDate are counted.
        sql = "Select ItemId, CrQty, DrQty from ItemRegister WHERE Deleted = 0 and TranDate < @SearchDate"
        Using cmd As New SqlCeCommand(sql, cn)
            cmd.Parameters.AddWithValue("@SearchDate", toDate.AddDays(1))
            Using das As New SqlCeDataAdapter(cmd)
                dtTrues = New DataTable
                das.Fill(dtTrues)
            End Using
        End Using

        'For getting latest prices from master
        dtINR = New DataTable
        sql = "Select Id, PurchasePrice, OpeningStock, OpStockValue from ProductMaster WHERE Deleted = 0"
        Using cmdINR As New SqlCeCommand(sql, cn)
            Using dainr As New SqlCeDataAdapter(cmdINR)
                dtINR = New DataTable
                dainr.Fill(dtINR)
            End Using
        End Using

        ' These columns go onto the fresh table created above, so repeated calls never add
        ' duplicate column names.
        dt.Columns.Add("ProductId", GetType(String))
        dt.Columns.Add("PurchasePrice", GetType(Decimal))
        dt.Columns.Add("Qty", GetType(Decimal))
        dt.Columns.Add("IGSTRate", GetType(String))
        dt.Columns.Add("StockTrackerId", GetType(Decimal))

        dt.Clear()
        dt.AcceptChanges()

        Dim dtp As New DataTable
        sql = "Select  P.Id, P.ProductId, P.PurchasePrice, P.Qty, P.IGSTRate, P.Discount, P.PriceBeforeDiscount, PP.StockTrackerId from PurchaseParticulars P, ProductPurchases PP WHERE PP.PurchaseDate < @SearchDate and P.PurchaseId = PP.PurchaseId and PP.Deleted = 0 and P.Deleted = 0 order by P.Id DESC"

        Using cmd As New SqlCeCommand(sql, cn)
            cmd.Parameters.AddWithValue("@SearchDate", toDate.AddDays(1))
            Using da As New SqlCeDataAdapter(cmd)
                dtp = New DataTable
                da.Fill(dtp)
            End Using
        End Using
        Dim purchiseRate As Decimal = 0
        ' When PriceBeforeDiscount is set, the rate is that price less a percentage discount;
        ' otherwise it is PurchasePrice. For example, 200 with Discount 10 gives 200*10/100 = 20,
        ' so the rate is 180.00.
        For Each r As DataRow In dtp.Rows
            If r("PriceBeforeDiscount") Is DBNull.Value Then
                purchiseRate = Val(r("PurchasePrice"))
            Else
                purchiseRate = Val(r("PriceBeforeDiscount"))

                If r("Discount") IsNot DBNull.Value Then
                    If Val(r("Discount")) > 0 Then
                        purchiseRate = Val(r("PriceBeforeDiscount")) * Val(r("Discount"))
                        purchiseRate = purchiseRate / 100
                        purchiseRate = Val(r("PriceBeforeDiscount")) - purchiseRate
                        purchiseRate = Math.Round(purchiseRate, 2)
                    End If
                End If
            End If
            dt.Rows.Add(r("ProductId").ToString(), purchiseRate, Val(r("Qty")), r("IGSTRate").ToString(), Val(r("StockTrackerId")))
        Next


        Dim dts As New DataTable
        sql = "Select Id, ProductId, Amount, Qty, StockTrackerId from StockAdjustments WHERE TranDate < @SearchDate and AdjustType = @Type and Deleted = 0 Order by Id DESC"
        Using cmd As New SqlCeCommand(sql, cn)
            With cmd
                .Parameters.AddWithValue("@Type", "CREDIT")
                .Parameters.AddWithValue("@SearchDate", toDate.AddDays(1))
            End With
            Using da As New SqlCeDataAdapter(cmd)
                dts = New DataTable
                da.Fill(dts)
            End Using
        End Using

        Dim purchiseRateSt As Decimal = 0
        For Each r As DataRow In dts.Rows
            ' Rows with zero quantity or zero amount are skipped, which also avoids dividing by
            ' zero. For example, Amount 500 over Qty 4 gives a rate of 125.
            If Not Val(r("Qty")) = 0 And Not Val(r("Amount")) = 0 Then
                purchiseRateSt = Val(r("Amount")) / Val(r("Qty"))
                dt.Rows.Add(r("ProductId").ToString(), purchiseRateSt, Val(r("Qty")), String.Empty, Val(r("StockTrackerId")))
            End If
        Next

        For Each r As DataRow In dtINR.Rows
            ' Opening stock becomes a layer with StockTrackerId 0, so it sorts after any layer
            ' with a positive id in GetItemValuation. For example, a value of 1000 over a quantity
            ' of 8 gives a rate of 125.00.
            If Not (r("OpeningStock") Is DBNull.Value) And Not (r("OpStockValue") Is DBNull.Value) Then
                If Not Val(r("OpeningStock")) = 0 And Not Val(r("OpStockValue")) = 0 Then
                    purchiseRateSt = Math.Round(Val(r("OpStockValue")) / Val(r("OpeningStock")), 2)
                    dt.Rows.Add(r("Id").ToString(), purchiseRateSt, Val(r("OpeningStock")), String.Empty, 0)
                End If
            End If
        Next

        Dim compare As String = String.Empty
        Dim costingtype As String = My.Forms.DashboardForm.CostingType
        For Each r As DataRow In dtProducts.Rows
            closingbalance = GetItemBalance(r("Id").ToString())
            stockvalue = 0
            ' Cases 1 and 2 value only positive or only negative balances. The Case Else branch
            ' values a product whatever the sign of its balance.
            Select Case compare
                Case 1
                    If closingbalance > 0 Then
                        If costingtype = "AVCO" Then
                            stockvalue = BillingData.GetAverageUnitCost(r("Id").ToString(), toDate)
                        Else
                            stockvalue = GetItemValuation(r("Id").ToString(), closingbalance)
                        End If
                    End If
                Case 2
                    If closingbalance < 0 Then
                        If costingtype = "AVCO" Then
                            stockvalue = BillingData.GetAverageUnitCost(r("Id").ToString(), toDate)
                        Else
                            stockvalue = GetItemValuation(r("Id").ToString(), closingbalance)
                        End If
                    End If
                Case Else
                    If costingtype = "AVCO" Then
                        stockvalue = BillingData.GetAverageUnitCost(r("Id").ToString(), toDate)
                    Else
                        stockvalue = GetItemValuation(r("Id").ToString(), closingbalance)
                    End If
            End Select
            ' Under AVCO the helper result is multiplied by the balance, so it is treated as a
            ' unit cost; GetItemValuation already returns a total. For example, a unit cost of
            ' 12.5 and a balance of 8 give 100.
            If costingtype = "AVCO" Then
                stockvalue = stockvalue * closingbalance
            End If

            ' z advances in step with the For Each, so row z is always the row r being processed.
            dtProducts.Rows(z)("Balance") = AppUtilities.FormatAmount(closingbalance)
            dtProducts.Rows(z)("Valuation") = AppUtilities.FormatAmount(Math.Round(stockvalue, 2))
            z = z + 1
        Next
        cn.Close()
        dtProducts.AcceptChanges()

        ' Zero balances fall into the positive group. If no row matches, Compute returns DBNull
        ' and the amount becomes 0.
        amount = IIf(IsDBNull(dtProducts.Compute("SUM(Valuation)", "Balance >= 0")), "0", dtProducts.Compute("SUM(Valuation)", "Balance >= 0"))
        dtResult.Rows.Add("Stock in hand", amount, "P")

        ' Negative balances yield negative values, since a rate is multiplied by a negative
        ' quantity, so multiplying by -1 reports them as positive. For example, a balance of -2 at
        ' 40 gives -80, reported as 80 with type "N".
        amount = IIf(IsDBNull(dtProducts.Compute("SUM(Valuation)", "Balance < 0")), "0", dtProducts.Compute("SUM(Valuation)", "Balance < 0"))
        dtResult.Rows.Add("Stock in hand", amount * -1, "N")

        Return dtResult
        Finally
            cn.Close()
        End Try
    End Function

    Friend Shared Function GetItemBalance(productid As String) As Decimal

        ' An item with no movements makes Compute return DBNull, whose empty string Val turns into
        ' 0.
        Dim cr As String = dtTrues.Compute("Sum(CrQty)", "ItemId='" & productid & "'").ToString()
        Dim dr As String = dtTrues.Compute("Sum(DrQty)", "ItemId='" & productid & "'").ToString()

        crqty = Val(cr.ToString())
        drqty = Val(dr.ToString())

        ' The net balance is receipts minus issues. For example, CrQty totals of 50 and DrQty
        ' totals of 30 give 20.
        netqty = crqty - drqty

        Return netqty

    End Function

    Friend Shared Function GetItemValuation(productid As String, qty As Decimal) As Decimal
        Dim value As Decimal = 0
        Dim rate As Decimal = 0

        Dim finalrate As Decimal = qty
        Dim dr() As DataRow
        Dim pqty As Decimal = qty
        ' The newest layers come first, so stock on hand is valued at the latest receipts.
        dr = dt.Select("ProductId='" & productid & "'", "StockTrackerId DESC")
        If dr.Length > 0 Then
            ' Whole layers are consumed until the remainder reaches zero or below, and that last
            ' layer adds only finalrate units. For example, qty 15 with layers 10 @ 12 then 10 @
            ' 10 adds 120 and then 5*10, giving 170. A zero or negative qty is priced entirely at
            ' the newest layer's rate.
            For Each r As DataRow In dr
                finalrate = pqty
                pqty = pqty - Val(r("Qty"))
                If pqty <= 0 Then
                    rate = Val(r("PurchasePrice"))
                    value = value + (rate * finalrate)
                    Exit For
                End If
                rate = Val(r("PurchasePrice"))
                value = value + (rate * Val(r("Qty")))
            Next


            ' Any quantity beyond all layers is priced at the last sorted layer, which is the
            ' oldest. For example, qty 25 with the layers above gives 220 + 5*10 = 270. This
            ' branch always has layers, so the rate never comes from the master.
            If pqty > 0 Then
                Dim stockpriceStr As String = String.Empty

                If dr.Length > 0 Then
                    Dim lastprice As Decimal = 0
                    For Each r As DataRow In dr
                        lastprice = Convert.ToDecimal(r("PurchasePrice"))
                    Next
                    stockpriceStr = CStr(lastprice)
                End If

                Dim drm() As DataRow = dtINR.Select("Id=" & productid, "ID")

                If stockpriceStr <> String.Empty Then
                    rate = Val(stockpriceStr)
                Else
                    rate = Val(drm(0)("PurchasePrice").ToString())
                End If
                Dim stockvalue As Decimal

                stockvalue = rate * pqty

                value = value + stockvalue

            End If
        Else
            ' With no layers, the whole quantity is priced at the master PurchasePrice. The
            ' product must be among the non-deleted master rows loaded into dtINR.
            Dim drm() As DataRow = dtINR.Select("Id=" & productid, "ID")

            rate = Val(drm(0)("PurchasePrice").ToString())

            value = rate * qty

        End If


        Return value

    End Function
    'Code for stock report & stock valuation ends'

End Class
