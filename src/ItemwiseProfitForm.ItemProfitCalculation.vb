' Builds the item-wise profit report on the background worker. It reads sale invoice lines for the
' chosen date range and filters, merges duplicate lines per invoice and item, and subtracts
' matching sales returns. It then loads purchase, assembly, credit stock adjustment and opening
' stock costs into TaxTable and other form tables, costs each remaining line by average cost or
' through CalculateStockCost, and totals quantity, amount, cost and margin per item in
' _salesTable. ParameterValues serves as a key-to-row-index map, first keyed by invoice and item
' and later by item alone.
Imports System.ComponentModel
Imports System.Data.SqlServerCe

Partial Public Class ItemwiseProfitForm
    Inherits Form

    ''' <summary>
    ''' Runs on the BackgroundSearch worker thread. Each step works on the previous step's table, so
    ''' the order matters: merge sales, merge returns, subtract returns, load cost sources, then
    ''' cost and total per item.
    ''' </summary>
    Private Sub LoadReportData(sender As Object, e As DoWorkEventArgs) Handles BackgroundSearch.DoWork
        Try
            Dim dt = New DataTable

            ' Both are cleared because the final step appends to _salesTable and step 1 adds keys
            ' to ParameterValues; stale entries from an earlier run would corrupt the indexes or
            ' cause duplicate-key errors on Add.
            _salesTable.Clear()
            ParameterValues.Clear()
            Dim totalRows As Integer = 0
            Dim rowCount As Integer = 0
            Dim progress As Decimal = 0D
            Dim query As String = String.Empty
            ' FilterBrand "ALL" ignores group and brand; FilterType "All" drops the InvoiceType
            ' condition, and any other FilterType value is matched exactly against S.InvoiceType.
            If FilterBrand = "ALL" Then 'ALL PRODUCTS
                If FilterType = "All" Then 'All TYPES
                    query = "SELECT P.ItemId, P.ItemName, P.Qty, P.Amount, P.IGSTRate, P.StockTrackerId, P.InvTranId from SaleInvoiceParticulars P, SaleInvoices S WHERE P.InvTranId = S.Id and S.TranDate >= @FromDate and S.TranDate <= @ToDate and S.Deleted = 0 and P.Deleted = 0"
                Else
                    query = "SELECT P.ItemId, P.ItemName, P.Qty, P.Amount, P.IGSTRate, P.StockTrackerId, P.InvTranId from SaleInvoiceParticulars P, SaleInvoices S WHERE P.InvTranId = S.Id and S.TranDate >= @FromDate and S.TranDate <= @ToDate and S.InvoiceType = @Type and S.Deleted = 0 and P.Deleted = 0"
                End If
            ElseIf FilterBrand = "CUSTOM" Then
                ' In the CUSTOM branches, the WHERE conditions on PM columns keep only particulars
                ' that have a matching ProductMaster row with the selected group and/or brand,
                ' despite the LEFT OUTER JOIN.
                If SelectedGroup <> String.Empty And SelectedBrand <> String.Empty Then
                    If FilterType = "All" Then 'All TYPES
                        query = "SELECT P.ItemId, P.ItemName, P.Qty, P.Amount, P.IGSTRate, P.StockTrackerId, P.InvTranId from SaleInvoices S, SaleInvoiceParticulars P LEFT OUTER JOIN ProductMaster PM ON PM.Id = P.ItemId WHERE PM.GroupName = @GroupId and PM.Brand = @BrandId and P.InvTranId = S.Id and S.TranDate >= @FromDate and S.TranDate <= @ToDate and S.Deleted = 0 and P.Deleted = 0"
                    Else
                        query = "SELECT P.ItemId, P.ItemName, P.Qty, P.Amount, P.IGSTRate, P.StockTrackerId, P.InvTranId from SaleInvoices S, SaleInvoiceParticulars P LEFT OUTER JOIN ProductMaster PM ON PM.Id = P.ItemId WHERE PM.GroupName = @GroupId and PM.Brand = @BrandId and P.InvTranId = S.Id and S.TranDate >= @FromDate and S.TranDate <= @ToDate and S.InvoiceType = @Type and S.Deleted = 0 and P.Deleted = 0"
                    End If
                ElseIf SelectedGroup = String.Empty And SelectedBrand <> String.Empty Then
                    If FilterType = "All" Then 'All TYPES
                        query = "SELECT P.ItemId, P.ItemName, P.Qty, P.Amount, P.IGSTRate, P.StockTrackerId, P.InvTranId from SaleInvoices S, SaleInvoiceParticulars P LEFT OUTER JOIN ProductMaster PM ON PM.Id = P.ItemId WHERE PM.Brand = @BrandId and P.InvTranId = S.Id and S.TranDate >= @FromDate and S.TranDate <= @ToDate and S.Deleted = 0 and P.Deleted = 0"
                    Else
                        query = "SELECT P.ItemId, P.ItemName, P.Qty, P.Amount, P.IGSTRate, P.StockTrackerId, P.InvTranId from SaleInvoices S, SaleInvoiceParticulars P LEFT OUTER JOIN ProductMaster PM ON PM.Id = P.ItemId WHERE PM.Brand = @BrandId and P.InvTranId = S.Id and S.TranDate >= @FromDate and S.TranDate <= @ToDate and S.InvoiceType = @Type and S.Deleted = 0 and P.Deleted = 0"
                    End If
                ElseIf SelectedGroup <> String.Empty And SelectedBrand = String.Empty Then
                    If FilterType = "All" Then 'All TYPES
                        query = "SELECT P.ItemId, P.ItemName, P.Qty, P.Amount, P.IGSTRate, P.StockTrackerId, P.InvTranId from SaleInvoices S, SaleInvoiceParticulars P LEFT OUTER JOIN ProductMaster PM ON PM.Id = P.ItemId WHERE PM.GroupName = @GroupId and P.InvTranId = S.Id and S.TranDate >= @FromDate and S.TranDate <= @ToDate and S.Deleted = 0 and P.Deleted = 0"
                    Else
                        query = "SELECT P.ItemId, P.ItemName, P.Qty, P.Amount, P.IGSTRate, P.StockTrackerId, P.InvTranId from SaleInvoices S, SaleInvoiceParticulars P LEFT OUTER JOIN ProductMaster PM ON PM.Id = P.ItemId WHERE PM.GroupName = @GroupId and P.InvTranId = S.Id and S.TranDate >= @FromDate and S.TranDate <= @ToDate and S.InvoiceType = @Type and S.Deleted = 0 and P.Deleted = 0"
                    End If
                ElseIf SelectedGroup = String.Empty And SelectedBrand = String.Empty Then
                    If FilterType = "All" Then 'All TYPES
                        query = "SELECT P.ItemId, P.ItemName, P.Qty, P.Amount, P.IGSTRate, P.StockTrackerId, P.InvTranId from SaleInvoiceParticulars P, SaleInvoices S WHERE P.InvTranId = S.Id and S.TranDate >= @FromDate and S.TranDate <= @ToDate and S.Deleted = 0 and P.Deleted = 0"
                    Else
                        query = "SELECT P.ItemId, P.ItemName, P.Qty, P.Amount, P.IGSTRate, P.StockTrackerId, P.InvTranId from SaleInvoiceParticulars P, SaleInvoices S WHERE P.InvTranId = S.Id and S.TranDate >= @FromDate and S.TranDate <= @ToDate and S.InvoiceType = @Type and S.Deleted = 0 and P.Deleted = 0"
                    End If
                End If
            End If
            Using conn As New SqlCeConnection(_connectionString)
                Using cmd As New SqlCeCommand(query, conn)
                    cmd.Parameters.AddWithValue("TodayDate", Now.Date)
                    cmd.Parameters.AddWithValue("YesterdayDate", Now.AddDays(-1).Date)
                    ' Both date bounds are inclusive, because the queries use >= and <= on
                    ' TranDate.
                    cmd.Parameters.AddWithValue("FromDate", _fromDate)
                    cmd.Parameters.AddWithValue("ToDate", _toDate)
                    cmd.Parameters.AddWithValue("Type", FilterType)
                    cmd.Parameters.AddWithValue("GroupId", SelectedGroup)
                    cmd.Parameters.AddWithValue("BrandId", SelectedBrand)
                    Using adapter As New SqlCeDataAdapter(cmd)
                        adapter.Fill(dt)
                    End Using
                End Using
            End Using

            Dim ItemId As String = String.Empty
            Dim itemName As String = String.Empty
            Dim qty_str As String = String.Empty
            Dim amount As Decimal = 0D
            Dim gst_rate_str As String = String.Empty
            Dim stock_tracker_id_str As String = String.Empty
            Dim invoiceId_str As String = String.Empty
            Dim count As Integer = 0
            ' The clone has dt's columns but no rows; it receives one row per invoice-and-item
            ' pair.
            Dim tempTable As DataTable = dt.Clone()
            _currentStep = "STEP 1"
            totalRows = dt.Rows.Count
            For Each rw As DataRow In dt.Rows
                ItemId = rw("ItemId").ToString
                itemName = rw("ItemName").ToString
                qty_str = rw("Qty").ToString
                amount = Val(rw("Amount"))
                gst_rate_str = rw("IGSTRate").ToString
                stock_tracker_id_str = rw("StockTrackerId").ToString
                invoiceId_str = rw("InvTranId").ToString
                ' The key joins invoice id and item id, e.g. invoice 12 and item 7 give "12:7";
                ' its value is that pair's row index in tempTable.
                If ParameterValues.ContainsKey(rw("InvTranId").ToString() & ":" & rw("ItemId").ToString()) Then
                    count = ParameterValues(rw("InvTranId").ToString() & ":" & rw("ItemId").ToString())
                Else
                    count = -1
                End If
                ' On the first occurrence the line is copied and its row index stored. A later
                ' line for the same item on the same invoice is added into that row instead, e.g.
                ' Qty 3 then Qty 2 becomes 5.
                If count < 0 Then
                    tempTable.Rows.Add(ItemId, itemName, qty_str, amount, gst_rate_str, stock_tracker_id_str, invoiceId_str)
                    ParameterValues.Add(rw("InvTranId").ToString() & ":" & rw("ItemId").ToString(), tempTable.Rows.Count - 1)
                Else
                    tempTable.Rows(count)("Qty") = CDec(qty_str) + CDec(tempTable.Rows(count)("Qty"))
                    tempTable.Rows(count)("Amount") = Math.Round(amount + CDec(tempTable.Rows(count)("Amount")), 2)
                End If
                rowCount += 1
                ' A percentage of rows processed, e.g. 3 of 8 rows gives 37.5. totalRows cannot be
                ' zero here, because with no rows the loop body never runs.
                progress = Val(rowCount / totalRows) * 100
                BackgroundSearch.ReportProgress(progress)
            Next
            ' After this swap, the indexes stored in ParameterValues point at rows of dt, which
            ' the return adjustment below relies on.
            dt = tempTable

            '-----------------------------------------------------------------------------------------
            '----------------------Adjusting Previous Returned Items----------------------------------
            'Step 1:- Get All Sales Return Items
            '-----------------------------------------------------------------------------------------
            Dim returnTable = New DataTable
            ' Returns are chosen by their own TranDate within the report range. They are tied to a
            ' sale only through R.InvoiceId.
            query = "SELECT P.ItemId, P.ItemName, P.Qty, P.Amount, P.IGSTRate, P.StockTrackerId, R.InvoiceId from SaleReturns R, SaleReturnParticulars P WHERE P.ReturnTranId = R.Id and R.TranDate >= @FromDate and R.TranDate <= @ToDate and R.Deleted = 0 and P.Deleted = 0 Order By P.ItemId ASC"
            Using conn As New SqlCeConnection(_connectionString)
                Using cmd As New SqlCeCommand(query, conn)
                    cmd.Parameters.AddWithValue("FromDate", _fromDate)
                    cmd.Parameters.AddWithValue("ToDate", _toDate)
                    Using adapter As New SqlCeDataAdapter(cmd)
                        adapter.Fill(returnTable)
                    End Using
                End Using
            End Using

            tempTable = returnTable.Clone()
            _currentStep = "STEP 2"
            rowCount = 0
            totalRows = returnTable.Rows.Count
            ' Reports the progress value left over from step 1 once; the return loops below report
            ' nothing.
            BackgroundSearch.ReportProgress(progress)
            For Each rw As DataRow In returnTable.Rows
                ItemId = rw("ItemId").ToString
                itemName = rw("ItemName").ToString
                qty_str = rw("Qty").ToString
                amount = Val(rw("Amount"))
                gst_rate_str = rw("IGSTRate").ToString
                stock_tracker_id_str = rw("StockTrackerId").ToString
                invoiceId_str = rw("InvoiceId").ToString
                ' Finds an existing merged return row for the same item and invoice. When Select
                ' finds nothing, FirstOrDefault gives Nothing and IndexOf returns -1, so a new row
                ' is added.
                count = tempTable.Rows.IndexOf(tempTable.Select(String.Format("ItemId = '{0}' and InvoiceId = '{1}'", rw("ItemId").ToString, rw("InvoiceId").ToString)).FirstOrDefault())
                If count < 0 Then
                    tempTable.Rows.Add(ItemId, itemName, qty_str, amount, gst_rate_str, stock_tracker_id_str, invoiceId_str)
                Else
                    tempTable.Rows(count)("Qty") = CDec(qty_str) + CDec(tempTable.Rows(count)("Qty"))
                    tempTable.Rows(count)("Amount") = Math.Round(amount + CDec(tempTable.Rows(count)("Amount")), 2)
                End If
            Next

            returnTable = tempTable
            ' Subtracts each merged return from the merged sale with the same invoice and item.
            ' For example, 5 sold for 500 less 2 returned for 200 leaves 3 and 300. Returns whose
            ' invoice-and-item key is not among the sales rows are ignored.
            For Each rw As DataRow In returnTable.Rows
                count = -1
                If ParameterValues.ContainsKey(rw("InvoiceId").ToString() & ":" & rw("ItemId").ToString()) Then
                    count = ParameterValues(rw("InvoiceId").ToString() & ":" & rw("ItemId").ToString())
                End If
                If count >= 0 Then
                    dt.Rows(count)("Amount") = CDec(dt.Rows(count)("Amount")) - CDec(rw("Amount").ToString())
                    dt.Rows(count)("Qty") = CDec(dt.Rows(count)("Qty")) - CDec(rw("Qty").ToString())
                End If
            Next

            ' Cost source tables are loaded only when there are sales rows to cost. The final
            ' loop, which calls CalculateStockCost, runs after them.
            If dt.Rows.Count > 0 Then
                ' Only ItemRegister rows with a DrQty value are loaded, with StockTrackerId
                ' converted to an integer in the query.
                query = "Select ItemId, DrQty, CONVERT(INT, StockTrackerId) as StockTrackerId from ItemRegister WHERE Not DrQty IS NULL and Deleted = 0"
                Using conn As New SqlCeConnection(_connectionString)
                    Using cmd As New SqlCeCommand(query, conn)
                        Using adapter As New SqlCeDataAdapter(cmd)
                            PrintTable = New DataTable
                            adapter.Fill(PrintTable)
                        End Using
                    End Using
                End Using

                query = "Select Id, PurchasePrice, Deleted, OpeningStock, OpStockValue from ProductMaster"
                Using conn As New SqlCeConnection(_connectionString)
                    Using cmd As New SqlCeCommand(query, conn)
                        Using adapter As New SqlCeDataAdapter(cmd)
                            ExportTable = New DataTable
                            adapter.Fill(ExportTable)
                        End Using
                    End Using
                End Using

                ' Clearing and accepting changes empties TaxTable so cost rows from a previous run
                ' do not remain.
                TaxTable.Clear()
                TaxTable.AcceptChanges()

                'For Purchase Items
                query = "Select P.Id, P.ProductId, P.PurchasePrice, P.Qty, P.IGSTRate, P.PriceBeforeDiscount, P.Discount, PP.StockTrackerId from PurchaseParticulars P, ProductPurchases PP WHERE P.PurchaseId = PP.PurchaseId and PP.Deleted = 0 and P.Deleted = 0 order by P.Id DESC"
                Using conn As New SqlCeConnection(_connectionString)
                    Using cmd As New SqlCeCommand(query, conn)
                        Using adapter As New SqlCeDataAdapter(cmd)
                            BrandTable = New DataTable
                            adapter.Fill(BrandTable)
                        End Using
                    End Using
                End Using

                ' The unit cost is PriceBeforeDiscount less its percentage Discount when both are
                ' present, e.g. 200 with a discount of 10 gives 200 - 20 = 180. Otherwise
                ' PurchasePrice is used, and so is PriceBeforeDiscount unchanged when Discount is
                ' null or not positive.
                Dim PurchasePrice As Decimal = 0D
                For Each rw As DataRow In BrandTable.Rows
                    If rw("PriceBeforeDiscount") Is DBNull.Value Then
                        PurchasePrice = Val(rw("PurchasePrice"))
                    Else
                        PurchasePrice = Val(rw("PriceBeforeDiscount"))
                        If rw("Discount") IsNot DBNull.Value Then
                            If Val(rw("Discount")) > 0 Then
                                PurchasePrice = Val(rw("PriceBeforeDiscount")) * Val(rw("Discount"))
                                PurchasePrice = PurchasePrice / 100
                                PurchasePrice = Val(rw("PriceBeforeDiscount")) - PurchasePrice
                                PurchasePrice = Math.Round(PurchasePrice, 2)
                            End If
                        End If
                    End If
                    ' Each TaxTable row holds product id, unit cost, quantity, IGST rate and stock
                    ' tracker id, added in the query's descending particular Id order.
                    TaxTable.Rows.Add(rw("ProductId").ToString, PurchasePrice, Val(rw("Qty")), rw("IGSTRate").ToString, Val(rw("StockTrackerId")))
                Next

                'For Assembled Items
                query = "Select ItemId, Amount, Qty, StockTrackerId from AssembledRegister WHERE Deleted = 0 ORDER BY Id DESC"
                Using conn As New SqlCeConnection(_connectionString)
                    Using cmd As New SqlCeCommand(query, conn)
                        Using adapter As New SqlCeDataAdapter(cmd)
                            GroupTable = New DataTable
                            adapter.Fill(GroupTable)
                        End Using
                    End Using
                End Using
                Dim amountPerQty_ As Decimal = 0D
                For Each rw As DataRow In GroupTable.Rows
                    ' An assembly entry is used only when both Amount and Qty are positive. Its
                    ' unit cost is Amount / Qty rounded to 2 places, e.g. 1000 / 3 gives 333.33,
                    ' and its IGST rate is left empty.
                    If Val(rw("Amount")) > 0 And Val(rw("Qty")) > 0 Then
                        amountPerQty_ = Val(rw("Amount")) / Val(rw("Qty"))
                        amountPerQty_ = Math.Round(amountPerQty_, 2)
                        TaxTable.Rows.Add(rw("ItemId").ToString, amountPerQty_, Val(rw("Qty")), String.Empty, Val(rw("StockTrackerId")))
                    End If
                Next

                'For Stock Adjustment
                query = "Select Id, ProductId, Amount, Qty, StockTrackerId from StockAdjustments WHERE AdjustType = @Type and Deleted = 0 Order by Id DESC"
                Using conn As New SqlCeConnection(_connectionString)
                    Using cmd As New SqlCeCommand(query, conn)
                        ' Only adjustments with AdjustType "CREDIT" are loaded.
                        cmd.Parameters.AddWithValue("@Type", "CREDIT")
                        Using adapter As New SqlCeDataAdapter(cmd)
                            SummaryTable = New DataTable
                            adapter.Fill(SummaryTable)
                        End Using
                    End Using
                End Using

                'Add Stock Adjustment in Items
                Dim amountPerQty As Decimal = 0D
                For Each rw As DataRow In SummaryTable.Rows
                    ' Any nonzero Qty and Amount are accepted, negatives included. Unlike the
                    ' other sources, this unit cost is not rounded.
                    If Val(rw("Qty")) <> 0 And Val(rw("Amount")) <> 0 Then
                        amountPerQty = Val(rw("Amount")) / Val(rw("Qty"))
                        TaxTable.Rows.Add(rw("ProductId").ToString, amountPerQty, Val(rw("Qty")), String.Empty, Val(rw("StockTrackerId")))
                    End If
                Next

                'For Opening Stock
                For Each rw As DataRow In ExportTable.Rows
                    ' Opening stock needs both values present and nonzero. Its unit cost is
                    ' OpStockValue / OpeningStock rounded to 2 places, and it is stored with stock
                    ' tracker id 0.
                    If rw("OpeningStock") IsNot DBNull.Value And rw("OpStockValue") IsNot DBNull.Value Then
                        If Val(rw("OpeningStock")) <> 0 And Val(rw("OpStockValue")) <> 0 Then
                            amountPerQty = Math.Round(Val(rw("OpStockValue")) / Val(rw("OpeningStock")), 2)
                            TaxTable.Rows.Add(rw("Id").ToString(), amountPerQty, Val(rw("OpeningStock")), String.Empty, 0)
                        End If
                    End If
                Next
            End If

            'FINAL STEP START
            _currentStep = "FINAL"

            'Set FinalStep Progress Variables Here ---------------
            totalRows = dt.Rows.Count
            rowCount = 0
            ' Progress restarts for the final step. totalRows counts every merged row, but
            ' rowCount only advances for rows with positive quantity.
            progress = 0 'It is 'Decimal' and according to 0 to 100 percentage

            Dim itemRowCount As Integer = 0
            Dim inner_counter As Integer = 0
            Dim grossAmount As Decimal = 0D
            Dim total_cogs As Decimal = 0D
            Dim GW_Margin As Decimal = 0D
            Dim cost_price As Decimal = 0D

            ' ParameterValues is reused here with the item id alone as key, mapping to the item's
            ' row in _salesTable.
            ParameterValues.Clear()
            For Each rw As DataRow In dt.Rows
                ' Rows whose quantity fell to zero or below after returns are skipped, so a fully
                ' returned line adds neither sales nor cost.
                If Val(rw("Qty")) > 0 Then
                    grossAmount = 0D
                    total_cogs = 0D
                    GW_Margin = 0D
                    cost_price = 0D
                    grossAmount = Val(rw("Amount"))
                    ' With "AVCO", cost is the average unit cost as of today's date, not the
                    ' report end date, times quantity. Otherwise CalculateStockCost gets the item,
                    ' quantity and the line's stock tracker id as an integer.
                    If _sessionValue = "AVCO" Then
                        cost_price = BillingData.GetAverageUnitCost(rw("ItemId").ToString, Now.Date)
                        cost_price = cost_price * Val(rw("Qty"))
                    Else
                        cost_price = CalculateStockCost(rw("ItemId").ToString, Val(rw("Qty")), CInt(Val(rw("StockTrackerId"))))
                    End If
                    If ParameterValues.ContainsKey(rw("ItemId").ToString) Then
                        itemRowCount = ParameterValues(rw("ItemId").ToString)
                    Else
                        itemRowCount = -1
                    End If
                    ' Lines for the same item across different invoices are totalled into one
                    ' _salesTable row. Amount and COGS are rounded to 2 places on each addition.
                    If itemRowCount < 0 Then
                        ' A new item row starts with an empty first column and a margin of 0. The
                        ' margin is filled in by the loop below.
                        _salesTable.Rows.Add("", rw("ItemId").ToString, rw("ItemName").ToString, rw("Qty").ToString, grossAmount, cost_price, 0)
                        ParameterValues.Add(rw("ItemId").ToString, _salesTable.Rows.Count - 1)
                    Else
                        _salesTable.Rows(itemRowCount)("Qty") = CDec(rw("Qty").ToString) + CDec(_salesTable.Rows(itemRowCount)("Qty"))
                        _salesTable.Rows(itemRowCount)("Amount") = Math.Round(grossAmount + CDec(_salesTable.Rows(itemRowCount)("Amount")), 2)
                        _salesTable.Rows(itemRowCount)("COGS") = Math.Round(cost_price + CDec(_salesTable.Rows(itemRowCount)("COGS")), 2)
                    End If
                    inner_counter += 1
                    rowCount += 1
                    progress = Val(rowCount / totalRows) * 100
                    BackgroundSearch.ReportProgress(progress)
                End If
            Next

            ' Margin is computed in a second pass, once Amount and COGS hold their final totals,
            ' e.g. 1500 - 1120.456 gives 379.54.
            inner_counter = 0
            For Each rw As DataRow In _salesTable.Rows
                grossAmount = Val(rw("Amount"))
                total_cogs = Val(rw("COGS"))
                GW_Margin = grossAmount - total_cogs
                _salesTable.Rows(inner_counter)("Margin") = Math.Round(GW_Margin, 2)
                inner_counter += 1
            Next

        Catch ex As Exception
            ' Any failure in any step ends the work with this message. Tables filled so far keep
            ' their partial contents.
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
        ' These lines run after both success and failure, so the items table is always refreshed
        ' with whatever _salesTable holds.
        IsFiltered = True
        RefreshItemsTable()
    End Sub
End Class
