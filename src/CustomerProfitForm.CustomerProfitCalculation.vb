' Builds a per-customer profit report on the background worker. It loads client sale lines for the
' chosen date range and merges repeated item lines within each invoice. It then subtracts sale
' returns and gathers unit costs from purchases, assembled items, credit stock adjustments and
' opening stock into _purchaseTable. Next it prices each sale line and sums amount and cost per
' invoice, then per account. Finally it derives margin and hands off to FillReportRows.
' _filterValues is reused as a lookup index three times, keyed differently each time, so each
' phase clears it or relies on what the previous phase left in it.
Imports System.Data.SqlServerCe

Partial Public Class CustomerProfitForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on SearchWorker's thread and reports progress per phase through ReportProgress, with
    ''' _currentStep naming the phase ("STEP 1", "STEP 2", "FINAL").
    ''' </summary>
    Private Sub BuildReportInBackground(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles SearchWorker.DoWork
        Try
            Dim salesTable As New DataTable
            ' Both shared collections are emptied first, so results from an earlier search never
            ' mix into this one.
            _invoiceTable.Clear()
            _filterValues.Clear()
            Dim totalCount As Integer = 0
            Dim processed As Integer = 0
            Dim progress As Decimal = 0
            Dim query As String = String.Empty
            ' With "All" there is no invoice type condition; any other filter value is matched
            ' against S.InvoiceType through @Type.
            If _clientFilter = "All" Then
                query = "SELECT P.ItemId, P.ItemName, P.Qty, P.Amount, P.IGSTRate, P.StockTrackerId, " & _
                      "P.InvTranId, S.InvoiceNo, S.TranDate, S.ClientName, S.MobileNo, S.AccountId from SaleInvoiceParticulars P, " & _
                      "SaleInvoices S WHERE P.InvTranId = S.Id and S.TranDate > @FromDate and S.TranDate < @ToDate and S.Deleted = 0 and " & _
                      "P.Deleted = 0 and S.AccountType = 'CLIENT'"
            Else
                query = "SELECT P.ItemId, P.ItemName, P.Qty, P.Amount, P.IGSTRate, P.StockTrackerId, " & _
                      "P.InvTranId, S.InvoiceNo, S.TranDate, S.ClientName, S.MobileNo, S.AccountId from SaleInvoiceParticulars P, " & _
                      "SaleInvoices S WHERE P.InvTranId = S.Id and S.TranDate > @FromDate and S.TranDate < @ToDate and S.InvoiceType = @Type and S.Deleted = 0 and " & _
                    "P.Deleted = 0 and S.AccountType = 'CLIENT'"
            End If
            Using CrrConn As New SqlCeConnection(_connectionString)
                Using CrrComm As New SqlCeCommand(query, CrrConn)
                    With CrrComm.Parameters
                        .AddWithValue("TodayDate", Now.Date)
                        .AddWithValue("YesterdayDate", Now.AddDays(-1).Date)
                        ' The query uses strict > and <, so shifting the bounds out by one day
                        ' makes both the from and to dates count for date-only values. For
                        ' example, from 5th to 10th becomes TranDate > 4th and TranDate < 11th.
                        .AddWithValue("FromDate", _fromDate.AddDays(-1))
                        .AddWithValue("ToDate", _toDate.AddDays(1))
                        .AddWithValue("Type", _clientFilter)
                    End With
                    Using adapter As New SqlCeDataAdapter(CrrComm)
                        adapter.Fill(salesTable)
                    End Using
                End Using
            End Using

            Dim itemId As String = String.Empty
            Dim itemName As String = String.Empty
            Dim qty As String = String.Empty
            Dim amount As Decimal = 0
            Dim igstRate As String = String.Empty
            Dim stockTrackerId As String = String.Empty
            Dim invoiceId As String = String.Empty
            Dim rowIndex As Integer = 0

            ' Clone copies only the schema, whose column order follows the SELECT list. That is
            ' why the positional Rows.Add below lines up with ItemId, ItemName, Qty and so on.
            Dim mergedTable As DataTable = salesTable.Clone
            _currentStep = "STEP 1"
            totalCount = salesTable.Rows.Count
            For Each saleRow As DataRow In salesTable.Rows
                itemId = saleRow("ItemId").ToString
                itemName = saleRow("ItemName").ToString
                qty = saleRow("Qty").ToString
                amount = Val(saleRow("Amount"))
                igstRate = saleRow("IGSTRate").ToString
                stockTrackerId = saleRow("StockTrackerId").ToString
                invoiceId = saleRow("InvTranId").ToString
                rowIndex = -1
                ' The key is "InvTranId:ItemId" and the value is that line's row index in
                ' mergedTable, stored as a string. For example, invoice 7 with item 12 at qty 2,
                ' amount 100 and again at qty 3, amount 150 collapses into one row with qty 5,
                ' amount 250.
                If _filterValues.ContainsKey(saleRow("InvTranId").ToString & ":" & saleRow("ItemId").ToString) Then
                    rowIndex = CInt(_filterValues(saleRow("InvTranId").ToString & ":" & saleRow("ItemId").ToString))
                End If
                If rowIndex < 0 Then
                    mergedTable.Rows.Add(itemId, itemName, qty, amount, igstRate, stockTrackerId, invoiceId, saleRow("InvoiceNo"), saleRow("TranDate"), saleRow("ClientName"), saleRow("MobileNo"), saleRow("AccountId"))
                    _filterValues.Add(saleRow("InvTranId").ToString & ":" & saleRow("ItemId").ToString, CStr(mergedTable.Rows.Count - 1))
                Else
                    mergedTable.Rows(rowIndex)("Qty") = CDec(qty) + CDec(mergedTable.Rows(rowIndex)("Qty"))
                    mergedTable.Rows(rowIndex)("Amount") = Math.Round(amount + CDec(mergedTable.Rows(rowIndex)("Amount")), 2)
                End If
                processed += 1
                ' Gives a percentage of rows done; 3 of 12 processed gives 25. If the query
                ' returns nothing, the loop body never runs.
                progress = Val(processed / totalCount) * 100
                SearchWorker.ReportProgress(Convert.ToInt32(progress))
            Next
            ' From here salesTable is the merged table. _filterValues still maps
            ' "InvTranId:ItemId" to row indexes in it, and the return subtraction below depends on
            ' that mapping.
            salesTable = mergedTable

            Dim returnsTable As New DataTable
            ' Unlike the sales query, returns are filtered with inclusive >= and <= on the
            ' unshifted dates, and they carry the original invoice id in R.InvoiceId.
            query = "SELECT P.ItemId, P.ItemName, P.Qty, P.Amount, P.IGSTRate, P.StockTrackerId, " & _
                  "R.InvoiceId from SaleReturns R, " & _
                  "SaleReturnParticulars P WHERE P.ReturnTranId = R.Id and R.TranDate >= @FromDate and R.TranDate <= @ToDate and R.Deleted = 0 and " & _
                "P.Deleted = 0 Order By P.ItemId ASC"
            Using CrrConn As New SqlCeConnection(_connectionString)
                Using CrrComm As New SqlCeCommand(query, CrrConn)
                    With CrrComm.Parameters
                        .AddWithValue("FromDate", _fromDate)
                        .AddWithValue("ToDate", _toDate)
                    End With
                    Using adapter As New SqlCeDataAdapter(CrrComm)
                        adapter.Fill(returnsTable)
                    End Using
                End Using
            End Using

            mergedTable = New DataTable
            mergedTable = returnsTable.Clone
            _currentStep = "STEP 2"
            processed = 0
            totalCount = returnsTable.Rows.Count
            ' Sends the last step-one percentage again, since processed was just reset and this
            ' loop reports nothing itself.
            SearchWorker.ReportProgress(Convert.ToInt32(progress))
            For Each returnRow As DataRow In returnsTable.Rows
                itemId = returnRow("ItemId").ToString
                itemName = returnRow("ItemName").ToString
                qty = returnRow("Qty").ToString
                amount = Val(returnRow("Amount"))
                igstRate = returnRow("IGSTRate").ToString
                stockTrackerId = returnRow("StockTrackerId").ToString
                invoiceId = returnRow("InvoiceId").ToString
                ' Looks for an existing merged row with the same item and invoice. When none
                ' matches, the return line is added as a new row; otherwise its qty and amount are
                ' folded in.
                rowIndex = mergedTable.Rows.IndexOf(mergedTable.Select(String.Format("ItemId = '{0}' and InvoiceId = '{1}'", returnRow("ItemId").ToString, returnRow("InvoiceId").ToString)).FirstOrDefault)
                If rowIndex < 0 Then
                    mergedTable.Rows.Add(itemId, itemName, qty, amount, igstRate, stockTrackerId, invoiceId)
                Else
                    mergedTable.Rows(rowIndex)("Qty") = CDec(qty) + CDec(mergedTable.Rows(rowIndex)("Qty"))
                    mergedTable.Rows(rowIndex)("Amount") = Math.Round(amount + CDec(mergedTable.Rows(rowIndex)("Amount")), 2)
                End If
            Next
            returnsTable = mergedTable

            ' Each merged return is matched to its sale line by the same "InvoiceId:ItemId" key
            ' built in step one. Returns whose invoice or item is not among the loaded sales are
            ' ignored. For example, sold qty 5, amount 250 minus returned qty 2, amount 100 leaves
            ' qty 3, amount 150.
            For Each returnRow As DataRow In returnsTable.Rows
                rowIndex = -1
                If _filterValues.ContainsKey(returnRow("InvoiceId").ToString & ":" & returnRow("ItemId").ToString) Then
                    rowIndex = CInt(_filterValues(returnRow("InvoiceId").ToString & ":" & returnRow("ItemId").ToString))
                End If
                If rowIndex >= 0 Then
                    salesTable.Rows(rowIndex)("Amount") = CDec(salesTable.Rows(rowIndex)("Amount")) - CDec(returnRow("Amount").ToString)
                    salesTable.Rows(rowIndex)("Qty") = CDec(salesTable.Rows(rowIndex)("Qty")) - CDec(returnRow("Qty").ToString)
                End If
            Next

            ' Cost sources are loaded only when at least one sale line exists. With no sales, the
            ' final loops just produce an empty report.
            If salesTable.Rows.Count > 0 Then
                query = "Select ItemId, DrQty, CONVERT(INT, StockTrackerId) as StockTrackerId from ItemRegister WHERE Not DrQty IS NULL and Deleted = 0"
                Using CrrConn As New SqlCeConnection(_connectionString)
                    Using CrrComm As New SqlCeCommand(query, CrrConn)
                        Using adapter As New SqlCeDataAdapter(CrrComm)
                            _itemTable = New DataTable
                            adapter.Fill(_itemTable)
                        End Using
                    End Using
                End Using

                ' Product master rows are used further down for opening stock cost.
                query = "Select Id, PurchasePrice, Deleted, OpeningStock, OpStockValue from ProductMaster"
                Using CrrConn As New SqlCeConnection(_connectionString)
                    Using CrrComm As New SqlCeCommand(query, CrrConn)
                        Using adapter As New SqlCeDataAdapter(CrrComm)
                            _exportTable = New DataTable
                            adapter.Fill(_exportTable)
                        End Using
                    End Using
                End Using

                ' Clearing and accepting changes leaves _purchaseTable's columns in place with no
                ' rows. Rows are then appended in this order: purchases newest first, assembled
                ' items, credit adjustments, opening stock.
                _purchaseTable.Clear()
                _purchaseTable.AcceptChanges()
                query = "Select  P.Id, P.ProductId, P.PurchasePrice, P.Qty, P.IGSTRate, P.PriceBeforeDiscount, P.Discount, " & _
                     "PP.StockTrackerId from PurchaseParticulars P, ProductPurchases PP " & _
                 "WHERE P.PurchaseId = PP.PurchaseId and PP.Deleted = 0 and P.Deleted = 0 order by P.Id DESC"
                Using CrrConn As New SqlCeConnection(_connectionString)
                    Using CrrComm As New SqlCeCommand(query, CrrConn)
                        Using adapter As New SqlCeDataAdapter(CrrComm)
                            _detailTable = New DataTable
                            adapter.Fill(_detailTable)
                        End Using
                    End Using
                End Using

                ' The unit price is PurchasePrice when no pre-discount price exists. Otherwise it
                ' is PriceBeforeDiscount less its percentage discount: 200 with Discount 10 gives
                ' 200*10/100 = 20, so 180.
                Dim purchasePrice As Decimal = 0
                For Each purchaseRow As DataRow In _detailTable.Rows
                    If purchaseRow("PriceBeforeDiscount") Is DBNull.Value Then
                        purchasePrice = Val(purchaseRow("PurchasePrice"))
                    Else
                        purchasePrice = Val(purchaseRow("PriceBeforeDiscount"))
                        If purchaseRow("Discount") IsNot DBNull.Value Then
                            If Val(purchaseRow("Discount")) > 0 Then
                                purchasePrice = Val(purchaseRow("PriceBeforeDiscount")) * Val(purchaseRow("Discount"))
                                purchasePrice = purchasePrice / 100
                                purchasePrice = Val(purchaseRow("PriceBeforeDiscount")) - purchasePrice
                                purchasePrice = Math.Round(purchasePrice, 2)
                            End If
                        End If
                    End If
                    ' Each row holds, in order: product id, unit price, quantity, IGST rate and
                    ' stock tracker id.
                    _purchaseTable.Rows.Add(purchaseRow("ProductId").ToString, purchasePrice, Val(purchaseRow("Qty")), purchaseRow("IGSTRate").ToString, Val(purchaseRow("StockTrackerId")))
                Next

                query = "Select ItemId, Amount, Qty, StockTrackerId from AssembledRegister WHERE Deleted = 0 ORDER BY Id DESC"
                Using CrrConn As New SqlCeConnection(_connectionString)
                    Using CrrComm As New SqlCeCommand(query, CrrConn)
                        Using adapter As New SqlCeDataAdapter(CrrComm)
                            _lookupTable = New DataTable
                            adapter.Fill(_lookupTable)
                        End Using
                    End Using
                End Using

                Dim assembledCost As Decimal = 0
                For Each assembledRow As DataRow In _lookupTable.Rows
                    ' Only rows with positive amount and quantity give a unit cost; 1000 over 8
                    ' units gives 125. Other rows are left out, which also avoids dividing by
                    ' zero.
                    If Val(assembledRow("Amount")) > 0 And Val(assembledRow("Qty")) > 0 Then
                        assembledCost = Val(assembledRow("Amount")) / Val(assembledRow("Qty"))
                        assembledCost = Math.Round(assembledCost, 2)
                        _purchaseTable.Rows.Add(assembledRow("ItemId").ToString, assembledCost, Val(assembledRow("Qty")), String.Empty, Val(assembledRow("StockTrackerId")))
                    End If
                Next

                ' Only CREDIT adjustments are read, and they add cost rows like purchases do.
                query = "Select Id, ProductId, Amount, Qty, StockTrackerId from StockAdjustments WHERE AdjustType = @Type and Deleted = 0 Order by Id DESC"
                Using CrrConn As New SqlCeConnection(_connectionString)
                    Using CrrComm As New SqlCeCommand(query, CrrConn)
                        CrrComm.Parameters.AddWithValue("@Type", "CREDIT")
                        Using adapter As New SqlCeDataAdapter(CrrComm)
                            _tempTable = New DataTable
                            adapter.Fill(_tempTable)
                        End Using
                    End Using
                End Using

                Dim stockCost As Decimal = 0
                For Each adjustRow As DataRow In _tempTable.Rows
                    ' Both values only need to be non-zero, so negative quantities or amounts
                    ' still produce a row. This unit cost is not rounded, unlike the others.
                    If Val(adjustRow("Qty")) <> 0 And Val(adjustRow("Amount")) <> 0 Then
                        stockCost = Val(adjustRow("Amount")) / Val(adjustRow("Qty"))
                        _purchaseTable.Rows.Add(adjustRow("ProductId").ToString, stockCost, Val(adjustRow("Qty")), String.Empty, Val(adjustRow("StockTrackerId")))
                    End If
                Next

                For Each productRow As DataRow In _exportTable.Rows
                    ' Opening stock becomes a cost row when both columns are present and non-zero.
                    ' For example, OpStockValue 500 over OpeningStock 4 gives 125 per unit. The
                    ' stock tracker id is always 0 for these rows.
                    If productRow("OpeningStock") IsNot DBNull.Value And productRow("OpStockValue") IsNot DBNull.Value Then
                        If Val(productRow("OpeningStock")) <> 0 And Val(productRow("OpStockValue")) <> 0 Then
                            stockCost = Math.Round(Val(productRow("OpStockValue")) / Val(productRow("OpeningStock")), 2)
                            _purchaseTable.Rows.Add(productRow("Id").ToString, stockCost, Val(productRow("OpeningStock")), String.Empty, 0)
                        End If
                    End If
                Next
            End If

            _currentStep = "FINAL"
            totalCount = salesTable.Rows.Count
            processed = 0
            progress = 0
            Dim index As Integer = 0
            Dim rowCounter As Integer = 0
            Dim amountValue As Decimal = 0
            Dim cogsValue As Decimal = 0
            Dim marginValue As Decimal = 0
            Dim cost As Decimal = 0
            ' The lookup is reused, now keyed by InvTranId alone, to sum the sale lines of each
            ' invoice into one row of _invoiceTable.
            _filterValues.Clear()
            For Each saleRow As DataRow In salesTable.Rows
                ' Lines whose quantity is zero or below, such as fully returned ones, are skipped.
                ' They add nothing to amount or cost and are not counted in progress.
                If Val(saleRow("Qty")) > 0 Then
                    amountValue = 0
                    cogsValue = 0
                    marginValue = 0
                    cost = 0
                    amountValue = Val(saleRow("Amount"))
                    ' AVCO multiplies the item's average unit cost as of today by the quantity
                    ' sold. Any other setting asks CalculateCost with the item, quantity and the
                    ' line's stock tracker id.
                    If _defaultTypeFilter = "AVCO" Then
                        cost = BillingData.GetAverageUnitCost(saleRow("ItemId").ToString, Now.Date)
                        cost = cost * Val(saleRow("Qty"))
                    Else
                        cost = CalculateCost(saleRow("ItemId").ToString, CDec(Val(saleRow("Qty"))), CInt(Val(saleRow("StockTrackerId"))))
                    End If
                Else
                    Continue For
                End If
                If _filterValues.ContainsKey(saleRow("InvTranId").ToString) Then
                    index = CInt(_filterValues(saleRow("InvTranId").ToString))
                Else
                    index = -1
                End If
                If index < 0 Then
                    ' Columns, in order: a blank first column, InvoiceTranId, TranDate, InvoiceNo,
                    ' ClientName, ContactNo, ItemId, Amount, COGS, Margin and AccountId. Margin
                    ' starts at 0 and is filled in after grouping, and ItemId keeps the invoice's
                    ' first priced line.
                    _invoiceTable.Rows.Add("", saleRow("InvTranId").ToString, saleRow("TranDate").ToString, saleRow("InvoiceNo").ToString, saleRow("ClientName").ToString, saleRow("MobileNo").ToString, saleRow("ItemId").ToString, amountValue, cost, 0, saleRow("AccountId").ToString)
                    _filterValues.Add(saleRow("InvTranId").ToString, CStr(_invoiceTable.Rows.Count - 1))
                Else
                    _invoiceTable.Rows(index)("Amount") = Math.Round(amountValue + CDec(_invoiceTable.Rows(index)("Amount")), 2)
                    _invoiceTable.Rows(index)("COGS") = Math.Round(cost + CDec(_invoiceTable.Rows(index)("COGS")), 2)
                End If
                rowCounter += 1
                processed += 1
                ' Progress here counts only priced lines against all merged lines, so it can
                ' finish below 100 when some lines were skipped.
                progress = Val(processed / totalCount) * 100
                SearchWorker.ReportProgress(Convert.ToInt32(progress))
            Next

            rowCounter = 0
            Dim copyTable As DataTable
            copyTable = New DataTable
            ' Copy takes a snapshot with data, so _invoiceTable can be cleared and rebuilt from it
            ' as one row per AccountId. Each account row keeps the invoice fields of the first
            ' invoice met and sums Amount and COGS, e.g. invoices of 1000 and 500 become 1500.
            copyTable = _invoiceTable.Copy
            _filterValues.Clear()
            _invoiceTable.Clear()
            For Each copyRow As DataRow In copyTable.Rows
                If _filterValues.ContainsKey(copyRow("AccountId").ToString) Then
                    index = CInt(_filterValues(copyRow("AccountId").ToString))
                Else
                    index = -1
                End If
                If index < 0 Then
                    _invoiceTable.Rows.Add("", copyRow("InvoiceTranId").ToString, copyRow("TranDate").ToString, copyRow("InvoiceNo").ToString, copyRow("ClientName").ToString, copyRow("ContactNo").ToString, copyRow("ItemId").ToString, copyRow("Amount"), copyRow("COGS"), 0, copyRow("AccountId").ToString)
                    _filterValues.Add(copyRow("AccountId").ToString, CStr(_invoiceTable.Rows.Count - 1))
                Else
                    _invoiceTable.Rows(index)("Amount") = Math.Round(Val(copyRow("Amount")) + CDec(_invoiceTable.Rows(index)("Amount")), 2)
                    _invoiceTable.Rows(index)("COGS") = Math.Round(Val(copyRow("COGS")) + CDec(_invoiceTable.Rows(index)("COGS")), 2)
                End If
            Next

            rowCounter = 0
            ' Margin is Amount minus COGS for each account row; 1500 sales against 1100 cost gives
            ' 400.
            For Each reportRow As DataRow In _invoiceTable.Rows
                amountValue = Val(reportRow("Amount"))
                cogsValue = Val(reportRow("COGS"))
                marginValue = amountValue - cogsValue
                _invoiceTable.Rows(rowCounter)("Margin") = Math.Round(marginValue, 2)
                rowCounter += 1
            Next
            rowCounter = 0

            ' The pending flag is set before FillReportRows, which builds the displayed rows from
            ' _invoiceTable.
            _isSearchPending = True
            FillReportRows()
        Catch ex As Exception
            ' Any failure in any phase shows only this generic message. The report is not filled,
            ' and the shared tables stay however far they had been built.
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
