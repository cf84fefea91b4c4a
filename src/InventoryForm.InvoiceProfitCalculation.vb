' Builds a per-invoice profit report on the background worker from sale invoices in the chosen
' date range, optionally limited to one invoice type. Duplicate item lines within an invoice are
' merged, and returns are grouped the same way and then subtracted from the matching merged sale
' lines. When any sales remain, purchase, assembly, credit-adjustment and opening-stock data are
' loaded into form-level tables before the costing loop runs. Each invoice's amount and cost are
' then summed into _resultTable, margins are computed, and BuildReportRows is called.
' _settingsCache is shared across the steps as a key-to-row-index map, and progress is reported
' under the _currentStep label.
Imports System.ComponentModel
Imports System.Data.SqlServerCe

Partial Public Class InventoryForm
    Inherits Form

    ''' <summary>
    ''' Runs as the DoWork handler of BackgroundSearchWorker; any exception stops the run and shows
    ''' a generic error dialog, leaving _resultTable with whatever rows were added so far.
    ''' </summary>
    Private Sub GenerateReport(sender As Object, e As DoWorkEventArgs) Handles BackgroundSearchWorker.DoWork
        Try
            Dim salesTable As New DataTable
            _resultTable.Clear()
            ' _settingsCache first maps "InvTranId:ItemId" to a row index in the merged sales
            ' table, and is cleared again before the final step, where it is keyed by InvTranId
            ' alone.
            _settingsCache.Clear()
            Dim total As Integer = 0
            Dim counter As Integer = 0
            Dim progress As Decimal = Nothing
            Dim query As String = String.Empty
            ' Both date comparisons are strict, so the bounds are widened by a day below: for 1
            ' Mar to 31 Mar, TranDate must be after 28/29 Feb and before 1 Apr.
            query = "SELECT P.ItemId, P.ItemName, P.Qty, P.Amount, P.IGSTRate, P.StockTrackerId, P.InvTranId, S.InvoiceNo, S.TranDate, S.ClientName, S.MobileNo from SaleInvoiceParticulars P, SaleInvoices S WHERE P.InvTranId = S.Id and S.TranDate > @FromDate and S.TranDate < @ToDate and S.Deleted = 0 and P.Deleted = 0"
            ' Any filter other than "All" adds an InvoiceType match against @Type, which is bound
            ' to _clientFilter.
            If _clientFilter <> "All" Then
                query = "SELECT P.ItemId, P.ItemName, P.Qty, P.Amount, P.IGSTRate, P.StockTrackerId, P.InvTranId, S.InvoiceNo, S.TranDate, S.ClientName, S.MobileNo from SaleInvoiceParticulars P, SaleInvoices S WHERE P.InvTranId = S.Id and S.TranDate > @FromDate and S.TranDate < @ToDate and S.InvoiceType = @Type and S.Deleted = 0 and P.Deleted = 0"
            End If

            Using connection As New SqlCeConnection(_connectionString)
                Using command As New SqlCeCommand(query, connection)
                    command.Parameters.AddWithValue("TodayDate", Now.Date)
                    command.Parameters.AddWithValue("YesterdayDate", Now.AddDays(-1).Date)
                    command.Parameters.AddWithValue("FromDate", _fromDate.AddDays(-1))
                    command.Parameters.AddWithValue("ToDate", _uptoDate.AddDays(1))
                    command.Parameters.AddWithValue("Type", _clientFilter)
                    Using adapter As New SqlCeDataAdapter(command)
                        adapter.Fill(salesTable)
                    End Using
                End Using
            End Using

            Dim itemId As String = String.Empty
            Dim itemName As String = String.Empty
            Dim qty As String = String.Empty
            Dim amount As Decimal = Nothing
            Dim igstRate As String = String.Empty
            Dim stockTrackerId As String = String.Empty
            Dim invoiceId As String = String.Empty
            Dim rowIndex As Integer = -1
            ' Clone copies only the schema, so groupedTable has the eleven query columns in select
            ' order, and Rows.Add below fills them by position.
            Dim groupedTable As DataTable = salesTable.Clone
            _currentStep = "STEP 1"
            total = salesTable.Rows.Count
            For Each row As DataRow In salesTable.Rows
                itemId = row!ItemId.ToString
                itemName = row!ItemName.ToString
                qty = row!Qty.ToString
                amount = Val(row!Amount)
                igstRate = row!IGSTRate.ToString
                stockTrackerId = row!StockTrackerId.ToString
                invoiceId = row!InvTranId.ToString
                rowIndex = -1
                ' The key joins invoice id and item id, so the same item on two different invoices
                ' stays on separate rows.
                If _settingsCache.ContainsKey(row!InvTranId.ToString & ":" & row!ItemId.ToString) Then
                    rowIndex = CInt(_settingsCache(row!InvTranId.ToString & ":" & row!ItemId.ToString))
                End If
                If rowIndex < 0 Then
                    groupedTable.Rows.Add(itemId, itemName, qty, amount, igstRate, stockTrackerId, invoiceId, row!InvoiceNo, row!TranDate, row!ClientName, row!MobileNo)
                    ' The index is stored as text and read back with CInt; it stays valid because
                    ' rows are only ever appended to groupedTable.
                    _settingsCache.Add(row!InvTranId.ToString & ":" & row!ItemId.ToString, CStr(groupedTable.Rows.Count - 1))
                Else
                    ' Merges a repeated item line: qty 2 with amount 100 and qty 1 with amount
                    ' 50.5 on one invoice become a single row with qty 3 and amount 150.5.
                    groupedTable.Rows(rowIndex)!Qty = CDec(qty) + CDec(groupedTable.Rows(rowIndex)!Qty)
                    groupedTable.Rows(rowIndex)!Amount = Math.Round(amount + CDec(groupedTable.Rows(rowIndex)!Amount), 2)
                End If
                counter += 1
                ' Percentage of sale lines processed; total is at least 1 here because the loop
                ' only runs when rows exist.
                progress = Val(counter / total) * 100
                BackgroundSearchWorker.ReportProgress(CInt(progress))
            Next
            salesTable = groupedTable

            Dim returnsTable As New DataTable
            ' Unlike the sales query, returns use inclusive bounds with the unshifted dates, and
            ' their InvoiceId links each return to a sale invoice.
            query = "SELECT P.ItemId, P.ItemName, P.Qty, P.Amount, P.IGSTRate, P.StockTrackerId, R.InvoiceId from SaleReturns R, SaleReturnParticulars P WHERE P.ReturnTranId = R.Id and R.TranDate >= @FromDate and R.TranDate <= @ToDate and R.Deleted = 0 and P.Deleted = 0 Order By P.ItemId ASC"
            Using connection As New SqlCeConnection(_connectionString)
                Using command As New SqlCeCommand(query, connection)
                    command.Parameters.AddWithValue("FromDate", _fromDate)
                    command.Parameters.AddWithValue("ToDate", _uptoDate)
                    Using adapter As New SqlCeDataAdapter(command)
                        adapter.Fill(returnsTable)
                    End Using
                End Using
            End Using
            groupedTable = New DataTable
            ' The grouped returns table has the seven columns of the returns query, in the order
            ' Rows.Add uses below.
            groupedTable = returnsTable.Clone()
            _currentStep = "STEP 2"
            counter = 0
            total = returnsTable.Rows.Count
            BackgroundSearchWorker.ReportProgress(CInt(progress))
            For Each row As DataRow In returnsTable.Rows
                itemId = row!ItemId.ToString
                itemName = row!ItemName.ToString
                qty = row!Qty.ToString
                amount = Val(row!Amount)
                igstRate = row!IGSTRate.ToString
                stockTrackerId = row!StockTrackerId.ToString
                invoiceId = row!InvoiceId.ToString
                ' Finds an existing row for the same item and invoice; when none matches,
                ' FirstOrDefault gives Nothing and rowIndex ends up below zero, so a new row is
                ' added.
                rowIndex = groupedTable.Rows.IndexOf(groupedTable.Select(String.Format("ItemId = '{0}' and InvoiceId = '{1}'", row!ItemId.ToString, row!InvoiceId.ToString)).FirstOrDefault)
                If rowIndex < 0 Then
                    groupedTable.Rows.Add(itemId, itemName, qty, amount, igstRate, stockTrackerId, invoiceId)
                Else
                    groupedTable.Rows(rowIndex)!Qty = CDec(qty) + CDec(groupedTable.Rows(rowIndex)!Qty)
                    groupedTable.Rows(rowIndex)!Amount = Math.Round(amount + CDec(groupedTable.Rows(rowIndex)!Amount), 2)
                End If
            Next
            returnsTable = groupedTable

            ' Reuses the step-one cache, whose indices point into salesTable because it now holds
            ' the merged sales rows; returns whose invoice and item have no sale line in range are
            ' ignored.
            For Each row As DataRow In returnsTable.Rows
                rowIndex = -1
                If _settingsCache.ContainsKey(row!InvoiceId.ToString & ":" & row!ItemId.ToString) Then
                    rowIndex = CInt(_settingsCache(row!InvoiceId.ToString & ":" & row!ItemId.ToString))
                End If
                If rowIndex >= 0 Then
                    ' Example: a merged sale of qty 3 worth 150.5 less a return of qty 1 worth
                    ' 50.5 leaves qty 2 worth 100; a line returned in full drops to qty 0 and is
                    ' skipped in the final step.
                    salesTable.Rows(rowIndex)!Amount = CDec(salesTable.Rows(rowIndex)!Amount) - CDec(row!Amount.ToString)
                    salesTable.Rows(rowIndex)!Qty = CDec(salesTable.Rows(rowIndex)!Qty) - CDec(row!Qty.ToString)
                End If
            Next

            ' The cost source tables are loaded only when there is at least one sale line to cost.
            If salesTable.Rows.Count > 0 Then
                query = "Select ItemId, DrQty, CONVERT(INT, StockTrackerId) as StockTrackerId from ItemRegister WHERE Not DrQty IS NULL and Deleted = 0"
                Using connection As New SqlCeConnection(_connectionString)
                    Using command As New SqlCeCommand(query, connection)
                        Using adapter As New SqlCeDataAdapter(command)
                            _itemTable2 = New DataTable
                            adapter.Fill(_itemTable2)
                        End Using
                    End Using
                End Using

                query = "Select Id, PurchasePrice, Deleted, OpeningStock, OpStockValue from ProductMaster"
                Using connection As New SqlCeConnection(_connectionString)
                    Using command As New SqlCeCommand(query, connection)
                        Using adapter As New SqlCeDataAdapter(command)
                            _cogsTable = New DataTable
                            adapter.Fill(_cogsTable)
                        End Using
                    End Using
                End Using

                ' AcceptChanges after Clear leaves _stockTrackerTable empty with no pending row
                ' states before it is refilled from several sources.
                _stockTrackerTable.Clear()
                _stockTrackerTable.AcceptChanges()
                ' Purchase lines come newest first, and rows are appended in that order.
                query = "Select  P.Id, P.ProductId, P.PurchasePrice, P.Qty, P.IGSTRate, P.PriceBeforeDiscount, P.Discount, PP.StockTrackerId from PurchaseParticulars P, ProductPurchases PP WHERE P.PurchaseId = PP.PurchaseId and PP.Deleted = 0 and P.Deleted = 0 order by P.Id DESC"
                Using connection As New SqlCeConnection(_connectionString)
                    Using command As New SqlCeCommand(query, connection)
                        Using adapter As New SqlCeDataAdapter(command)
                            _taxTable = New DataTable
                            adapter.Fill(_taxTable)
                        End Using
                    End Using
                End Using
                Dim purchasePrice As Decimal = Nothing
                For Each row As DataRow In _taxTable.Rows
                    ' A missing PriceBeforeDiscount falls back to PurchasePrice; a null or zero
                    ' discount keeps the pre-discount price unchanged.
                    If row!PriceBeforeDiscount Is DBNull.Value Then
                        purchasePrice = Val(row!PurchasePrice)
                    Else
                        purchasePrice = Val(row!PriceBeforeDiscount)
                        If row!Discount IsNot DBNull.Value Then
                            If Val(row!Discount) > 0 Then
                                ' Net price is the list price less the discount percentage, e.g.
                                ' 200 with a Discount of 10 gives 200 - 20 = 180, rounded to two
                                ' places.
                                purchasePrice = Val(row!PriceBeforeDiscount) * Val(row!Discount)
                                purchasePrice = purchasePrice / 100
                                purchasePrice = Val(row!PriceBeforeDiscount) - purchasePrice
                                purchasePrice = Math.Round(purchasePrice, 2)
                            End If
                        End If
                    End If
                    ' Each _stockTrackerTable row holds product id, unit price, quantity, IGST
                    ' rate and stock tracker id, in that order.
                    _stockTrackerTable.Rows.Add(row!ProductId.ToString, purchasePrice, Val(row!Qty), row!IGSTRate.ToString, Val(row!StockTrackerId))
                Next

                query = "Select ItemId, Amount, Qty, StockTrackerId from AssembledRegister WHERE Deleted = 0 ORDER BY Id DESC"
                Using connection As New SqlCeConnection(_connectionString)
                    Using command As New SqlCeCommand(query, connection)
                        Using adapter As New SqlCeDataAdapter(command)
                            _itemTable = New DataTable
                            adapter.Fill(_itemTable)
                        End Using
                    End Using
                End Using
                Dim assembledPrice As Decimal = Nothing
                For Each row As DataRow In _itemTable.Rows
                    ' Assembled items add a unit cost of Amount / Qty, e.g. 500 / 4 = 125; rows
                    ' where either value is zero or negative are skipped.
                    If Val(row!Amount) > 0 And Val(row!Qty) > 0 Then
                        assembledPrice = Val(row!Amount) / Val(row!Qty)
                        assembledPrice = Math.Round(assembledPrice, 2)
                        _stockTrackerTable.Rows.Add(row!ItemId.ToString, assembledPrice, Val(row!Qty), String.Empty, Val(row!StockTrackerId))
                    End If
                Next

                query = "Select Id, ProductId, Amount, Qty, StockTrackerId from StockAdjustments WHERE AdjustType = @Type and Deleted = 0 Order by Id DESC"
                Using connection As New SqlCeConnection(_connectionString)
                    Using command As New SqlCeCommand(query, connection)
                        ' Only CREDIT stock adjustments are loaded as cost entries.
                        command.Parameters.AddWithValue("@Type", "CREDIT")
                        Using adapter As New SqlCeDataAdapter(command)
                            _paymentTable = New DataTable
                            adapter.Fill(_paymentTable)
                        End Using
                    End Using
                End Using

                Dim adjustedPrice As Decimal = Nothing
                For Each row As DataRow In _paymentTable.Rows
                    ' Skips rows with zero quantity or zero amount, so the division below never
                    ' divides by zero; this unit price is not rounded.
                    If (Val(row!Qty) = 0) = False And (Val(row!Amount) = 0) = False Then
                        adjustedPrice = Val(row!Amount) / Val(row!Qty)
                        _stockTrackerTable.Rows.Add(row!ProductId.ToString, adjustedPrice, Val(row!Qty), String.Empty, Val(row!StockTrackerId))
                    End If
                Next

                For Each row As DataRow In _cogsTable.Rows
                    ' Products with both an opening stock and an opening value add one entry at
                    ' value / quantity, e.g. 1000 / 8 = 125, with stock tracker id 0 and no IGST
                    ' rate.
                    If (row!OpeningStock Is DBNull.Value) = False And (row!OpStockValue Is DBNull.Value) = False Then
                        If (Val(row!OpeningStock) = 0) = False And (Val(row!OpStockValue) = 0) = False Then
                            adjustedPrice = Math.Round(Val(row!OpStockValue) / Val(row!OpeningStock), 2)
                            _stockTrackerTable.Rows.Add(row!Id.ToString, adjustedPrice, Val(row!OpeningStock), String.Empty, 0)
                        End If
                    End If
                Next
            End If

            _currentStep = "FINAL"
            total = salesTable.Rows.Count
            counter = 0
            progress = Nothing
            Dim resultIndex As Integer = 0
            Dim rowCounter As Integer = 0
            Dim saleAmount As Decimal = Nothing
            Dim cogs As Decimal = Nothing
            Dim margin As Decimal = Nothing
            Dim saleCost As Decimal = Nothing
            ' From here the cache maps an invoice id to its row in _resultTable, so all lines of
            ' one invoice sum into a single result row.
            _settingsCache.Clear()
            For Each row As DataRow In salesTable.Rows
                ' Lines with no remaining quantity after returns are left out, and they do not
                ' advance the progress counter.
                If Val(row!Qty) > 0 Then
                    saleAmount = Nothing
                    cogs = Nothing
                    margin = Nothing
                    saleCost = Nothing
                    saleAmount = Val(row!Amount)
                    ' When _currencyCode is "AVCO", cost is the item's average unit cost as of
                    ' today times the quantity; otherwise CalculateSaleCost receives the item,
                    ' quantity and stock tracker id.
                    If _currencyCode = "AVCO" Then
                        saleCost = BillingData.GetAverageUnitCost(row!ItemId.ToString, Now.Date)
                        saleCost = saleCost * Val(row!Qty)
                    Else
                        saleCost = CalculateSaleCost(row!ItemId.ToString, Val(row!Qty), CInt(Val(row!StockTrackerId)))
                    End If
                    If _settingsCache.ContainsKey(row!InvTranId.ToString) Then
                        resultIndex = CInt(_settingsCache(row!InvTranId.ToString))
                    Else
                        resultIndex = -1
                    End If
                    If resultIndex < 0 Then
                        ' The first costed line of an invoice creates its result row, recording
                        ' that line's ItemId and a Margin of 0 that is filled in later.
                        _resultTable.Rows.Add("", row!InvTranId.ToString, row!TranDate.ToString, row!InvoiceNo.ToString, row!ClientName.ToString, row!MobileNo.ToString, row!ItemId.ToString, saleAmount, saleCost, 0)
                        _settingsCache.Add(row!InvTranId.ToString, CStr(_resultTable.Rows.Count - 1))
                    Else
                        ' Later lines of the same invoice only add to Amount and COGS, both
                        ' rounded to two places.
                        _resultTable.Rows(resultIndex)!Amount = Math.Round(saleAmount + CDec(_resultTable.Rows(resultIndex)!Amount), 2)
                        _resultTable.Rows(resultIndex)!COGS = Math.Round(saleCost + CDec(_resultTable.Rows(resultIndex)!COGS), 2)
                    End If
                    rowCounter += 1
                    counter += 1
                    progress = Val(counter / total) * 100
                    BackgroundSearchWorker.ReportProgress(CInt(progress))
                End If
            Next

            rowCounter = 0
            rowCounter = 0
            ' Margin is computed per invoice from the summed totals, e.g. amount 150.5 with COGS
            ' 120 gives 30.5.
            For Each row As DataRow In _resultTable.Rows
                saleAmount = Val(row!Amount)
                cogs = Val(row!COGS)
                margin = saleAmount - cogs
                _resultTable.Rows(rowCounter)!Margin = Math.Round(margin, 2)
                rowCounter += 1
            Next

            rowCounter = 0
            ' The report rows are flagged as stale before BuildReportRows runs, so it works from
            ' the refreshed _resultTable.
            _reportRowsOutdated = True
            BuildReportRows()
        Catch ex As Exception
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
