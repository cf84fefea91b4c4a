''' <summary>
''' Builds the figures for a profit-and-loss style report from a SQL Server Compact database, one
''' method per section. Each method takes a date range and returns either a Decimal total or a
''' two-column table of AcName and Amount rows. Most methods run their queries on the one shared
''' connection, opening it on entry and closing it before returning, so calls must not overlap.
''' GetCostOfGoodsSold uses its own short-lived connections instead. It also loads the shared stock
''' and product tables that CalculateItemCost reads, so FIFO costing depends on that loading having
''' happened first.
''' </summary>
Public Class ReportData
	''' <summary>
	''' Shared by every section method except GetCostOfGoodsSold. Each method opens it on entry and
	''' closes it before returning, so a second call made while one is running would find it already
	''' open.
	''' </summary>
	Private Shared dbConnection As New SqlServerCe.SqlCeConnection(BillingData.GetConnectionString())
	''' <summary>
	''' Used by GetCostOfGoodsSold to open a separate connection for each query inside its own Using
	''' block, leaving the shared connection untouched.
	''' </summary>
	Private Shared connectionString As String = BillingData.GetConnectionString()

	''' <summary>
	''' Issue entries (ItemId, DrQty, StockTrackerId) from ItemRegister. Refilled by
	''' GetCostOfGoodsSold and read by CalculateItemCost to find how much of an item left stock
	''' before a given tracker id.
	''' </summary>
	Private Shared outwardStock As New DataTable
	''' <summary>
	''' Product rows with purchase price and opening stock. Refilled only when GetCostOfGoodsSold
	''' finds invoice lines, and otherwise kept from the previous call. CalculateItemCost falls back
	''' to its PurchasePrice when purchase layers run out or are absent.
	''' </summary>
	Private Shared productMaster As New DataTable
	''' <summary>
	''' Purchase layers (product, unit price, qty, tracker id) built by GetCostOfGoodsSold from
	''' purchases, assemblies, credit adjustments and opening stock. CalculateItemCost consumes them
	''' in StockTrackerId order.
	''' </summary>
	Private Shared inwardStock As New DataTable

	'================================================================
	'Indirect expenses
	'================================================================
	Friend Shared Function GetIndirectExpenses(fromDate As Date, toDate As Date) As DataTable
		' Result rows are one per active expense type whose period total is positive, in
		' ExpenseMaster Id order.
		Dim dt As New DataTable
		dt.Columns.Add("AcName", GetType(String))
		dt.Columns.Add("Amount", GetType(Decimal))
		dbConnection.Open()
		'GET TYPES OF EXPENSES
		Dim sql As String
		Dim types As New DataTable
		' Loaded fully before the sum loop so the adapter is done with the shared connection
		' before the per-type readers start.
		sql = "SELECT Id, ExpenseName from ExpenseMaster WHERE Deleted = 0 Order By Id ASC"
		Using cmd As New SqlServerCe.SqlCeCommand(sql, dbConnection)
			Using da As New SqlServerCe.SqlCeDataAdapter(cmd)
				da.Fill(types)
			End Using
		End Using

		'Fill expenses with types
		sql = "SELECT Sum(SubTotalAmount) as Expr1 from IndirectExpenses WHERE ExpenseCategory = @Type and TranDate >= @FromDate and TranDate <= @ToDate and Deleted = 0"
		For Each dr As DataRow In types.Rows
			Using cmd As New SqlServerCe.SqlCeCommand(sql, dbConnection)
				cmd.Parameters.AddWithValue("Type", dr("Id"))
				cmd.Parameters.AddWithValue("FromDate", fromDate)
				cmd.Parameters.AddWithValue("ToDate", toDate)
				Using dr1 As SqlServerCe.SqlCeDataReader = cmd.ExecuteReader()
					If dr1.Read() = True Then
						' Continue For leaves through the Using blocks, so the reader and command
						' are still disposed before the next type.
						If dr1.Item("Expr1") Is System.DBNull.Value Then Continue For
						Dim amount As Decimal = dr1.Item("Expr1")
						' Zero and negative totals are left out, so a type whose entries cancel
						' out produces no row at all.
						If amount <= 0 Then Continue For
						dt.Rows.Add(dr("ExpenseName").ToString(), amount) : Continue For
					Else
						' Only reached if the aggregate returns no row. The reader is closed early
						' and the type is skipped.
						dr1.Close()
					End If
				End Using
			End Using
		Next
		dbConnection.Close()
		Return dt
	End Function

	'================================================================
	'Direct expenses
	'================================================================
	Friend Shared Function GetDirectExpenses(fromDate As Date, toDate As Date) As DataTable
		' Same shape as GetIndirectExpenses, but the amounts come from ExpenseRegister.Amount
		' matched on its Type column rather than IndirectExpenses.
		Dim dt As New DataTable
		dt.Columns.Add("AcName", GetType(String))
		dt.Columns.Add("Amount", GetType(Decimal))
		dbConnection.Open()
		'GET TYPES OF EXPENSES
		Dim sql As String
		Dim types As New DataTable
		sql = "SELECT Id, ExpenseName from ExpenseMaster WHERE Deleted = 0 Order By Id ASC"
		Using cmd As New SqlServerCe.SqlCeCommand(sql, dbConnection)
			Using da As New SqlServerCe.SqlCeDataAdapter(cmd)
				da.Fill(types)
			End Using
		End Using

		'Fill expenses with types
		sql = "SELECT Sum(Amount) as Expr1 from ExpenseRegister WHERE Type = @Type and TranDate >= @FromDate and TranDate <= @ToDate and Deleted = 0"
		For Each dr As DataRow In types.Rows
			Using cmd As New SqlServerCe.SqlCeCommand(sql, dbConnection)
				cmd.Parameters.AddWithValue("Type", dr("Id"))
				cmd.Parameters.AddWithValue("FromDate", fromDate)
				cmd.Parameters.AddWithValue("ToDate", toDate)
				Using dr1 As SqlServerCe.SqlCeDataReader = cmd.ExecuteReader()
					If dr1.Read() = True Then
						If dr1.Item("Expr1") Is System.DBNull.Value Then Continue For
						Dim amount As Decimal = dr1.Item("Expr1")
						If amount <= 0 Then Continue For
						dt.Rows.Add(dr("ExpenseName").ToString(), amount) : Continue For
					Else
						dr1.Close()
					End If
				End Using
			End Using
		Next
		dbConnection.Close()
		Return dt
	End Function

	'================================================================
	'Purchase Sundry amount
	'================================================================
	Friend Shared Function GetShippingExpenses(fromDate As Date, toDate As Date) As DataTable
		' Returns either no rows or one row labelled for purchase shipping, holding the positive
		' period total of ShippingAmt.
		Dim dt As New DataTable
		dt.Columns.Add("AcName", GetType(String))
		dt.Columns.Add("Amount", GetType(Decimal))
		dbConnection.Open()

		Dim sql As String = "SELECT Sum(ShippingAmt) as Expr1 from ProductPurchases WHERE PurchaseDate >= @FromDate and PurchaseDate <= @ToDate and Deleted = 0"
		Using cmd As New SqlServerCe.SqlCeCommand(sql, dbConnection)
			cmd.Parameters.AddWithValue("FromDate", fromDate)
			cmd.Parameters.AddWithValue("ToDate", toDate)
			Using dr1 As SqlServerCe.SqlCeDataReader = cmd.ExecuteReader()
				If dr1.Read() = True Then
					' label1 sits just inside the command's Using, so a NULL or non-positive sum
					' leaves the reader block and still disposes the command before the connection
					' closes.
					If dr1.Item("Expr1") Is System.DBNull.Value Then GoTo label1
					Dim amount As Decimal = dr1.Item("Expr1")
					If amount <= 0 Then GoTo label1
					' On success control jumps straight to label2, past both End Using lines; VB
					' still disposes the reader and command when a GoTo leaves a Using.
					dt.Rows.Add("Shipping expenses (Purchases)", amount) : GoTo label2
				Else
					dr1.Close()
					GoTo label1
				End If
			End Using
label1:
		End Using
label2:
		dbConnection.Close()
		Return dt
	End Function

	'================================================================
	'Invoice Sundry amount
	'================================================================
	Friend Shared Function GetDiscountAllowed(fromDate As Date, toDate As Date) As Decimal
		' Stays 0 when the sum is NULL, missing or not positive, so callers cannot tell "no
		' discounts" apart from a non-positive net.
		Dim total As Decimal = 0
		dbConnection.Open()
		Dim sql As String = "SELECT Sum(DiscountAmt) as Expr1 from SaleInvoices WHERE TranDate >= @FromDate and TranDate <= @ToDate and Deleted = 0"
		Using cmd As New SqlServerCe.SqlCeCommand(sql, dbConnection)
			cmd.Parameters.AddWithValue("FromDate", fromDate)
			cmd.Parameters.AddWithValue("ToDate", toDate)
			Using dr1 As SqlServerCe.SqlCeDataReader = cmd.ExecuteReader()
				If dr1.Read() = True Then
					If dr1.Item("Expr1") Is System.DBNull.Value Then GoTo label1
					Dim amount As Decimal = dr1.Item("Expr1")
					If amount <= 0 Then GoTo label1
					' Reads Expr1 again rather than reusing amount. The value is the same,
					' converted to Decimal by assignment.
					total = dr1.Item("Expr1") : GoTo label2
				Else
					dr1.Close()
					GoTo label1
				End If
			End Using
label1:
		End Using
label2:
		dbConnection.Close()
		Return total
	End Function

	'================================================================
	'get cost of goods sold freshly
	' based on qty and credit notes 
	'================================================================
	Friend Shared Function GetCostOfGoodsSold(fromDate As Date, toDate As Date) As Decimal
		' Holds the summed cost of sales. It remains 0 when no invoice lines fall in the range or
		' every line's net quantity is zero or less.
		Dim result As Decimal
		Dim invoices As New DataTable
		Dim returns As New DataTable
		Dim asid As New DataTable
		Dim sadjustments As New Dictionary(Of String, String)
		Dim purchases As New DataTable
		Dim assembled As New DataTable
		Dim adjustments As New DataTable
		' Costing mode from the dashboard form: "FIFO" selects layer costing through
		' CalculateItemCost, and any other value uses the average unit cost as of toDate.
		Dim co As String = My.Forms.DashboardForm.CostingType
		' The shared tables are replaced here, so CalculateItemCost only ever sees data loaded by
		' the current call; productMaster is the exception and is refreshed further down.
		inwardStock = New DataTable
		assembled = New DataTable
		outwardStock = New DataTable
		' Despite its name, this table ends up as the per-item summary: quantity, sales amount,
		' cost and margin for each ItemId.
		returns.Columns.Add("Id", GetType(String))
		returns.Columns.Add("ItemId", GetType(String))
		returns.Columns.Add("ItemName", GetType(String))
		returns.Columns.Add("Qty", GetType(String))
		returns.Columns.Add("Amount", GetType(Decimal))
		returns.Columns.Add("COGS", GetType(Decimal))
		returns.Columns.Add("Margin", GetType(Decimal))
		asid.Columns.Add("Blank1", GetType(String))
		asid.Columns.Add("ItemName", GetType(String))
		asid.Columns.Add("Amount", GetType(String))
		asid.Columns.Add("Share", GetType(String))
		asid.Columns.Add("Param", GetType(String))
		asid.Columns.Add("Blank2", GetType(String))
		' Layout of a purchase layer. StockTrackerId orders layers for FIFO, with 0 reserved for
		' opening stock.
		inwardStock.Columns.Add("ProductId", GetType(String))
		inwardStock.Columns.Add("PurchasePrice", GetType(Decimal))
		inwardStock.Columns.Add("Qty", GetType(Decimal))
		inwardStock.Columns.Add("IGSTRate", GetType(String))
		inwardStock.Columns.Add("StockTrackerId", GetType(Decimal))
		Dim sql As String = String.Empty

		Try
			'===================================================================
			'fetch all invoice items
			sql = "SELECT P.ItemId, P.ItemName, P.Qty, P.Amount, P.IGSTRate, P.StockTrackerId, P.InvTranId from SaleInvoices S, SaleInvoiceParticulars P WHERE " _
			& "P.InvTranId = S.Id and S.TranDate > @FromDate and S.TranDate < @ToDate and S.Deleted = 0 and P.Deleted = 0"
			Using cn As New SqlServerCe.SqlCeConnection(connectionString)
				Using cmd As New SqlServerCe.SqlCeCommand(sql, cn)
					' The bounds are widened by a day each side and compared strictly, so a range
					' of day 1 to day 30 becomes after day 0 and before day 31. That keeps rows
					' stamped on either end date without a time part.
					cmd.Parameters.AddWithValue("FromDate", fromDate.AddDays(-1))
					cmd.Parameters.AddWithValue("ToDate", toDate.AddDays(1))
					Using da As New SqlServerCe.SqlCeDataAdapter(cmd)
						da.Fill(invoices)
					End Using
				End Using
			End Using
			'With distinct items with net line sum
			Dim itm As String = String.Empty, nme As String = String.Empty, qty2 As String = String.Empty, ptr2 As Decimal = 0
			Dim tx As String = String.Empty, st2 As String = String.Empty, vr2 As String = String.Empty
			Dim dli As Integer = 0
			' Clone copies the columns only. Merged lines are rebuilt into it, and its row
			' positions become the values stored in the lookup.
			Dim ndt As DataTable = invoices.Clone
			For Each row As DataRow In invoices.Rows
				itm = row("ItemId").ToString
				nme = row("ItemName").ToString
				qty2 = row("Qty").ToString()
				ptr2 = Val(row("Amount"))
				tx = row("IGSTRate").ToString
				st2 = row("StockTrackerId").ToString
				vr2 = row("InvTranId").ToString
				dli = -1
				' The lookup key is "InvTranId:ItemId" and the value is the row index held as a
				' string. Repeated lines of one item on one invoice fold into a single row.
				If sadjustments.ContainsKey(row("InvTranId").ToString & ":" & row("ItemId").ToString) Then dli = CInt(sadjustments(row("InvTranId").ToString & ":" & row("ItemId").ToString))
				If dli < 0 Then
					'not listed add
					ndt.Rows.Add(itm, nme, qty2, ptr2, tx, st2, vr2)
					' The index is taken right after the Add, so it points at the row just
					' appended.
					sadjustments.Add(row("InvTranId").ToString & ":" & row("ItemId").ToString, CStr(ndt.Rows.Count - 1))
				Else
					'Already in list
					ndt.Rows(dli).Item("Qty") = CDec(qty2) + CDec(ndt.Rows(dli).Item("Qty"))
					ndt.Rows(dli).Item("Amount") = Math.Round(CDec(ptr2) + CDec(ndt.Rows(dli).Item("Amount")), 2)
				End If
			Next
			invoices = ndt
			'==========================================================================
			'Get Credit Notes
			'==========================================================================
			adjustments = New DataTable
			' Unlike the invoice query, credit notes use the plain dates with inclusive bounds.
			sql = "SELECT P.ItemId, P.ItemName, P.Qty, P.Amount, P.IGSTRate, P.StockTrackerId, R.InvoiceId from SaleReturns R, SaleReturnParticulars P WHERE " _
			& "P.ReturnTranId = R.Id and R.TranDate >= @FromDate and R.TranDate <= @ToDate and R.Deleted = 0 and P.Deleted = 0 Order By P.ItemId ASC"
			Using cn As New SqlServerCe.SqlCeConnection(connectionString)
				Using cmd As New SqlServerCe.SqlCeCommand(sql, cn)
					cmd.Parameters.AddWithValue("FromDate", fromDate)
					cmd.Parameters.AddWithValue("ToDate", toDate)
					Using da As New SqlServerCe.SqlCeDataAdapter(cmd)
						da.Fill(adjustments)
					End Using
				End Using
			End Using
			'With distinct items with net line sum
			ndt = New DataTable : ndt = adjustments.Clone
			For Each row As DataRow In adjustments.Rows
				itm = row("ItemId").ToString
				nme = row("ItemName").ToString
				qty2 = row("Qty").ToString()
				ptr2 = Val(row("Amount"))
				tx = row("IGSTRate").ToString
				st2 = row("StockTrackerId").ToString
				vr2 = row("InvoiceId").ToString
				' Finds an earlier row for the same item and original invoice. FirstOrDefault
				' gives Nothing when there is none, and IndexOf then returns -1.
				dli = ndt.Rows.IndexOf(ndt.Select(String.Format("ItemId = '{0}' and InvoiceId = '{1}'", row("ItemId").ToString, row("InvoiceId").ToString)).FirstOrDefault)
				If dli < 0 Then
					'not listed add
					ndt.Rows.Add(itm, nme, qty2, ptr2, tx, st2, vr2)
				Else
					'Already in list
					ndt.Rows(dli).Item("Qty") = CDec(qty2) + CDec(ndt.Rows(dli).Item("Qty"))
					ndt.Rows(dli).Item("Amount") = Math.Round(CDec(ptr2) + CDec(ndt.Rows(dli).Item("Amount")), 2)
				End If
			Next
			' After this the table holds one net credit per invoice and item pair.
			adjustments = ndt
			'Take credit notes off the invoiced lines
			For Each dr As DataRow In adjustments.Rows
				dli = -1
				' Reuses the invoice lookup still keyed "InvTranId:ItemId". A credit note whose
				' invoice is not among this period's lines finds no entry and is ignored.
				If sadjustments.ContainsKey(dr("InvoiceId").ToString & ":" & dr("ItemId").ToString) Then dli = CInt(sadjustments(dr("InvoiceId").ToString & ":" & dr("ItemId").ToString))
				If dli < 0 Then GoTo labelReturnNext
				' Returns reduce both amount and quantity on the matched line. A line returned in
				' full drops to qty 0 and is skipped later by the Qty > 0 test.
				invoices.Rows(dli).Item("Amount") = CDec(invoices.Rows(dli).Item("Amount")) - CDec(dr("Amount").ToString())
				invoices.Rows(dli).Item("Qty") = CDec(invoices.Rows(dli).Item("Qty")) - CDec(dr("Qty").ToString())
labelReturnNext:
			Next
			'================================================================
			'Fetch all stock register
			'================================================================
			If invoices.Rows.Count > 0 Then
				'Get outward stock register
				sql = "Select ItemId, DrQty, CONVERT(INT, StockTrackerId) as StockTrackerId from ItemRegister WHERE Not DrQty IS NULL and Deleted = 0 ORDER BY ItemId DESC"
				Using cn As New SqlServerCe.SqlCeConnection(connectionString)
					Using cmd As New SqlServerCe.SqlCeCommand(sql, cn)
						Using adp As New SqlServerCe.SqlCeDataAdapter(cmd)
							outwardStock = New DataTable
							adp.Fill(outwardStock)
						End Using
					End Using
				End Using
				'Fetch all products
				sql = "Select Id, PurchasePrice, Deleted, OpeningStock, OpStockValue from ProductMaster"
				Using cn As New SqlServerCe.SqlCeConnection(connectionString)
					Using cmd As New SqlServerCe.SqlCeCommand(sql, cn)
						Using adp As New SqlServerCe.SqlCeDataAdapter(cmd)
							productMaster = New DataTable
							adp.Fill(productMaster)
						End Using
					End Using
				End Using
				'Generate stock purchase list == purchases, assemblies, adjustments and openings
				inwardStock.Clear() : inwardStock.AcceptChanges()
				'list 1 : get all product purchases
				sql = "Select  P.Id, P.ProductId, P.PurchasePrice, P.Qty, P.IGSTRate, P.Discount, P.PriceBeforeDiscount, PP.StockTrackerId " _
			& "from PurchaseParticulars P, ProductPurchases PP WHERE P.PurchaseId = PP.PurchaseId and PP.Deleted = 0 and P.Deleted = 0 order by P.Id DESC"
				Using cn As New SqlServerCe.SqlCeConnection(connectionString)
					Using cmd As New SqlServerCe.SqlCeCommand(sql, cn)
						Using adp As New SqlServerCe.SqlCeDataAdapter(cmd)
							purchases = New DataTable
							adp.Fill(purchases)
						End Using
					End Using
				End Using
				' Unit price of a purchase layer. When a discount is present it is taken from the
				' pre-discount price. For example, 200 with a 10 discount gives 200 × 10 / 100 =
				' 20 off, so the price is 180.00.
				Dim prate As Decimal = 0
				For Each dr As DataRow In purchases.Rows
					' Rows with no PriceBeforeDiscount use PurchasePrice as stored, without
					' rounding.
					If dr("PriceBeforeDiscount") Is DBNull.Value Then
						prate = Val(dr("PurchasePrice"))
					Else
						prate = Val(dr("PriceBeforeDiscount"))
						If dr("Discount") IsNot DBNull.Value AndAlso Val(dr("Discount")) > 0 Then
							prate = Val(dr("PriceBeforeDiscount")) * Val(dr("Discount"))
							prate = prate / 100
							prate = Val(dr("PriceBeforeDiscount")) - prate
							prate = Math.Round(prate, 2)
						End If
					End If
					' Purchase layers take the tracker id of their purchase header, which places
					' them in FIFO order.
					inwardStock.Rows.Add(dr("ProductId").ToString(), prate, Val(dr("Qty")), dr("IGSTRate").ToString(), Val(dr("StockTrackerId")))
				Next
				'List 2 : Assembly adjustment
				sql = "Select ItemId, Amount, Qty, StockTrackerId from AssembledRegister WHERE Deleted = 0 ORDER BY Id DESC"
				Using cn As New SqlServerCe.SqlCeConnection(connectionString)
					Using cmd As New SqlServerCe.SqlCeCommand(sql, cn)
						Using adp As New SqlServerCe.SqlCeDataAdapter(cmd)
							assembled = New DataTable
							adp.Fill(assembled)
						End Using
					End Using
				End Using
				Dim ppu As Decimal = 0
				For Each dr As DataRow In assembled.Rows
					' Assemblies become layers only when both amount and quantity are positive.
					' The unit cost is Amount / Qty rounded to 2 places, so 1000 over 3 gives
					' 333.33.
					If Val(dr("Amount")) > 0 And Val(dr("Qty")) > 0 Then
						ppu = Val(dr("Amount")) / Val(dr("Qty"))
						ppu = Math.Round(ppu, 2)
						inwardStock.Rows.Add(dr("ItemId").ToString(), ppu, Val(dr("Qty")), String.Empty, Val(dr("StockTrackerId")))
					End If
				Next
				'List 3 : Get all stock adjustments from register
				sql = "Select Id, ProductId, Amount, Qty, StockTrackerId from StockAdjustments WHERE AdjustType = @Type and Deleted = 0 Order by Id DESC"
				Using cn As New SqlServerCe.SqlCeConnection(connectionString)
					Using cmd As New SqlServerCe.SqlCeCommand(sql, cn)
						' Only CREDIT adjustments are added as inward layers. Other adjustment
						' types do not reach the cost layers here.
						cmd.Parameters.AddWithValue("@Type", "CREDIT")
						Using adp As New SqlServerCe.SqlCeDataAdapter(cmd)
							adjustments = New DataTable
							adp.Fill(adjustments)
						End Using
					End Using
				End Using
				Dim ppu2 As Decimal = 0
				For Each dr As DataRow In adjustments.Rows
					' Either sign is accepted, so a negative amount or quantity yields a layer
					' with that sign. The unit price is not rounded, unlike the other lists.
					If Val(dr("Qty")) <> 0 And Val(dr("Amount")) <> 0 Then
						ppu2 = Val(dr("Amount")) / Val(dr("Qty"))
						inwardStock.Rows.Add(dr("ProductId").ToString(), ppu2, Val(dr("Qty")), String.Empty, Val(dr("StockTrackerId")))
					End If
				Next
				'list 4 = Add opening balance to purchases 
				For Each dr As DataRow In productMaster.Rows
					' Opening stock becomes a layer only when both the quantity and the value are
					' present and nonzero. Its tracker id is 0, so it sorts ahead of every tracked
					' layer.
					If Not dr("OpeningStock") Is DBNull.Value And Not dr("OpStockValue") Is DBNull.Value Then
						If Not Val(dr("OpeningStock")) = 0 And Not Val(dr("OpStockValue")) = 0 Then
							ppu2 = Math.Round(Val(dr("OpStockValue")) / Val(dr("OpeningStock")), 2)
							inwardStock.Rows.Add(dr("Id").ToString(), ppu2, Val(dr("OpeningStock")), String.Empty, 0)
						End If
					End If
				Next
			End If
			'================================================================
			'process to arrive at GP
			'================================================================
			Dim revenue As Decimal = 0, cogs As Decimal = 0, gindx As Integer = 0, jndx As Integer = 0
			Dim aTotal As Decimal = 0, cTotal As Decimal = 0, gTotal As Decimal = 0, ttCost As Decimal = 0
			sadjustments.Clear()
			' Builds the per-item summary. Each invoice line with a positive net quantity is
			' costed on its own and then added into its item's row.
			For Each dr As DataRow In invoices.Rows
				aTotal = 0 : cTotal = 0 : gTotal = 0 : ttCost = 0
				If Val(dr("Qty")) > 0 Then
					aTotal = Val(dr("Amount"))
					Select Case co
						Case "FIFO"
							' FIFO cost is worked out for the line's own quantity at its own stock
							' tracker id. Each line therefore only sees issues recorded before it.
							ttCost = CalculateItemCost(dr("ItemId").ToString(), CDec(Val(dr("Qty"))), CInt(Val(dr("StockTrackerId"))))
						Case Else
							' The average unit cost is taken at toDate for every line and
							' multiplied by the line's quantity.
							ttCost = BillingData.GetAverageUnitCost(dr("ItemId").ToString(), toDate.Date)
							ttCost = CDec(ttCost * Val(dr("Qty")))
					End Select
					' The lookup was cleared above and is now keyed by ItemId alone, mapping each
					' item to its row in the summary table.
					If sadjustments.ContainsKey(dr("ItemId").ToString) Then gindx = CInt(sadjustments(dr("ItemId").ToString)) Else gindx = -1
					If gindx < 0 Then
						returns.Rows.Add("", dr("ItemId").ToString(), dr("ItemName").ToString(), dr("Qty").ToString, aTotal, ttCost, 0)
						sadjustments.Add(dr("ItemId").ToString, CStr(returns.Rows.Count - 1))
					Else
						' The summary's Qty column is String typed, so the summed Decimal is
						' stored as text.
						returns.Rows(gindx).Item("Qty") = CDec(dr("Qty").ToString) + CDec(returns.Rows(gindx).Item("Qty"))
						returns.Rows(gindx).Item("Amount") = Math.Round(aTotal + CDec(returns.Rows(gindx).Item("Amount")), 2)
						returns.Rows(gindx).Item("COGS") = Math.Round(CDec(ttCost) + CDec(returns.Rows(gindx).Item("COGS")), 2)
					End If
					jndx = jndx + 1
				End If
			Next
			'================================================================
			'Finalise all margin calculations 
			'================================================================
			jndx = 0 : jndx = 0
			' Totals revenue and cost across items and writes each item's margin as Amount − COGS,
			' rounded to 2 places. Only the cost total is returned.
			For Each drgq As DataRow In returns.Rows
				aTotal = Val(drgq("Amount"))
				revenue = revenue + aTotal
				cTotal = Val(drgq("COGS"))
				cogs = cogs + cTotal
				gTotal = aTotal - cTotal
				returns.Rows(jndx).Item("Margin") = Math.Round(gTotal, 2)
				jndx = jndx + 1
			Next
			jndx = 0
			result = cogs
		Catch ex As Exception
			' A bare Throw rethrows with the original stack trace, so callers see the first
			' failure unchanged.
			Throw
		End Try
		Return result
	End Function

	'================================================================
	'FIFO cost of an item sold against a stock entry
	'================================================================
	Public Shared Function CalculateItemCost(itemId As String, qty As Decimal, trackerId As Integer) As Decimal
		' Runs on the shared inwardStock, outwardStock and productMaster tables, so it gives
		' meaningful results only after GetCostOfGoodsSold has loaded them.
		Dim cogs As Decimal = 0
		Dim price As Decimal = 0
		Dim qtyLeft As Decimal = qty
		Dim qtyNow As Decimal = qty
		' Filtering copies nothing. The sort puts the item's layers oldest first, with opening
		' stock at tracker 0 leading.
		Dim purchaseRows() As DataRow = inwardStock.Select("ProductId='" & itemId & "'", "StockTrackerId ASC")
		Dim issueRows() As DataRow = outwardStock.Select("ItemId='" & itemId & "'", "")
		'quantity issued before this entry
		Dim issuedQty As Decimal = 0
		' Every issue of this item with a tracker id below this sale's id counts as stock already
		' consumed.
		If issueRows.Length > 0 Then
			For Each dr1 As DataRow In issueRows.CopyToDataTable().Rows
				If Val(dr1.Item("StockTrackerId")) < trackerId Then
					issuedQty = issuedQty + Val(dr1.Item("DrQty"))
				End If
			Next
		End If
		If purchaseRows.Length > 0 Then
			'take the issued quantity off the earliest purchases
			Dim dta As DataTable = purchaseRows.CopyToDataTable()
			Dim rowIndex As Integer = 0
			For Each stockRow As DataRow In dta.Rows
				' Consumes earlier issues layer by layer. For example, layers of 10 at 5 and 10 at
				' 6 with 12 already issued: the first layer is removed, leaving 2 issued, and the
				' second is cut to 8.
				If issuedQty >= Val(stockRow.Item("Qty")) Then
					issuedQty = issuedQty - Val(stockRow.Item("Qty"))
					stockRow.Delete()
				Else
					' rowIndex moves in step with the enumeration, so it addresses the same row as
					' stockRow for the partial cut.
					dta.Rows(rowIndex).Item("Qty") = Val(stockRow.Item("Qty")) - issuedQty
					Exit For
				End If
				rowIndex = rowIndex + 1
			Next
			' Commits the deletions so the costing loop walks only what remains.
			dta.AcceptChanges()
			'cost the sold quantity against the remaining purchases
			For Each stockRow As DataRow In dta.Rows
				' qtyNow keeps the quantity still to cost before this layer is taken, for use when
				' this layer finishes the sale.
				qtyNow = qtyLeft
				qtyLeft = qtyLeft - Val(stockRow.Item("Qty"))
				' Selling 5 against a layer of 8 at 6 drives qtyLeft to -3 and costs 5 × 6 = 30.
				' Selling 12 against 8 at 6 then 10 at 7 gives 48 + 4 × 7 = 76.
				If qtyLeft <= 0 Then
					price = Val(stockRow.Item("PurchasePrice"))
					cogs = cogs + price * qtyNow
					Exit For
				End If
				price = Val(stockRow.Item("PurchasePrice"))
				cogs = cogs + price * Val(stockRow.Item("Qty"))
			Next
			' When the sale is larger than all remaining layers, the rest is priced at the last
			' layer's price in tracker order. For example, 3 left over with a last layer at 7 adds
			' 21.
			If qtyLeft > 0 Then
				'rest at the latest purchase price
				Dim lastPrice As String = String.Empty
				If purchaseRows.Length > 0 Then
					Dim ppu As Decimal = 0
					' The loop keeps the price of the final row, which is the layer with the
					' highest tracker id.
					For Each purchaseRow As DataRow In purchaseRows
						ppu = CDec(purchaseRow.Item("PurchasePrice"))
					Next
					lastPrice = CStr(ppu)
				End If
				' Builds the filter with itemId unquoted, so Id is compared as a value. Active
				' products are searched first.
				Dim osRow() As DataRow = productMaster.Select("Deleted = 0 and Id=" & itemId, "ID DESC")
				If osRow.Length > 0 Then
					If lastPrice = String.Empty Then
						price = Val(osRow(0).Item("PurchasePrice").ToString())
					Else
						price = Val(lastPrice)
					End If
					cogs = cogs + price * qtyLeft
				Else
					productMaster.Select("Deleted = 1 and Id=" & itemId, "ID Desc")
					If lastPrice = String.Empty Then
						price = Val(osRow(0).Item("PurchasePrice").ToString())
					Else
						price = Val(lastPrice)
					End If
					cogs = cogs + price * qtyLeft
				End If
			End If
		Else
			'no purchases, use the product purchase price
			Dim osRow4() As DataRow = productMaster.Select("Deleted = 0 and Id=" & itemId, "ID Desc")
			If osRow4.Length > 0 Then
				price = Val(osRow4(0).Item("PurchasePrice").ToString())
				cogs = price * qty
			Else
				Dim osRow3() As DataRow = productMaster.Select("Deleted = 1 and Id=" & itemId, "ID Desc")
				price = Val(osRow3(0).Item("PurchasePrice").ToString())
				cogs = price * qty
			End If
		End If
		Return cogs
	End Function

	'================================================================
	'Depreciation of fixed assets
	'================================================================
	Friend Shared Function GetAssetDepreciation(fromDate As Date, toDate As Date) As DataTable
		Dim dt As New DataTable
		dt.Columns.Add("AcName", GetType(String))
		dt.Columns.Add("Amount", GetType(Decimal))
		dbConnection.Open()
		'GET LIST OF ASSETS
		Dim sql As String
		Dim types As New DataTable
		' Every asset account with any register entry in the range is a candidate, whatever its
		' transaction type.
		sql = "SELECT DISTINCT AssetAcName from AssetRegister WHERE TranDate >= @FromDate and TranDate <= @ToDate"
		Using cmd As New SqlServerCe.SqlCeCommand(sql, dbConnection)
			cmd.Parameters.AddWithValue("FromDate", fromDate)
			cmd.Parameters.AddWithValue("ToDate", toDate)
			Using da As New SqlServerCe.SqlCeDataAdapter(cmd)
				da.Fill(types)
			End Using
		End Using

		' An empty list closes the shared connection before the early return, so it is not left
		' open.
		If types.Rows.Count <= 0 Then dbConnection.Close() : Return dt

		' Each distinct AssetAcName from the first query is bound as @AssetAccount and compared
		' against AssetAcId. Only positive Depreciate sums give a row.
		sql = "SELECT Sum(Amount) as Expr1 from AssetRegister WHERE AssetAcId = @AssetAccount and TranType = 'Depreciate' and TranDate >= @FromDate and TranDate <= @ToDate"
		For Each dr As DataRow In types.Rows
			Using cmd As New SqlServerCe.SqlCeCommand(sql, dbConnection)
				cmd.Parameters.AddWithValue("FromDate", fromDate)
				cmd.Parameters.AddWithValue("ToDate", toDate)
				cmd.Parameters.AddWithValue("AssetAccount", dr("AssetAcName").ToString())
				Using dr1 As SqlServerCe.SqlCeDataReader = cmd.ExecuteReader()
					If dr1.Read() = True Then
						If dr1.Item("Expr1") Is System.DBNull.Value Then Continue For
						Dim amount As Decimal = dr1.Item("Expr1")
						If amount <= 0 Then Continue For
						dt.Rows.Add(dr("AssetAcName").ToString(), amount) : Continue For
					Else
						dr1.Close()
					End If
				End Using
			End Using
		Next
		dbConnection.Close()
		Return dt
	End Function

	'================================================================
	'get Capital interest freshly
	'================================================================
	Friend Shared Function GetCapitalInterest(fromDate As Date, toDate As Date) As Decimal
		' Like GetDiscountAllowed, 0 stands for no rows, a NULL sum or a non-positive sum.
		Dim total As Decimal = 0
		dbConnection.Open()
		Dim sql As String = "SELECT Sum(Amount) as Expr1 from CapitalAcRegister WHERE TranType = 'Capital Interest' and TranDate >= @FromDate and TranDate <= @ToDate"
		Using cmd As New SqlServerCe.SqlCeCommand(sql, dbConnection)
			cmd.Parameters.AddWithValue("FromDate", fromDate)
			cmd.Parameters.AddWithValue("ToDate", toDate)
			Using dr As SqlServerCe.SqlCeDataReader = cmd.ExecuteReader()
				If dr.Read() = True Then
					If dr.Item("Expr1") Is System.DBNull.Value Then GoTo label1
					Dim amount As Decimal = dr.Item("Expr1")
					If amount <= 0 Then GoTo label1
					total = dr.Item("Expr1") : GoTo label2
				Else
					dr.Close()
					GoTo label1
				End If
			End Using
label1:
		End Using
label2:
		dbConnection.Close()
		Return total
	End Function

	'================================================================
	'Loan charges
	'================================================================
	Friend Shared Function GetLoanCharges(fromDate As Date, toDate As Date) As DataTable
		' Checks seven fixed TranType labels one after another and adds a row for each positive
		' sum, in the fixed order written below. The row label is the TranType text.
		Dim dt As New DataTable
		dt.Columns.Add("AcName", GetType(String))
		dt.Columns.Add("Amount", GetType(Decimal))
		dbConnection.Open()
		Dim sql As String = "SELECT Sum(TotalAmt) as Expr1 from LoanAcRegister WHERE TranType = 'Processing Fee' and TranDate >= @FromDate and TranDate <= @ToDate"
		Using cmd As New SqlServerCe.SqlCeCommand(sql, dbConnection)
			cmd.Parameters.AddWithValue("FromDate", fromDate)
			cmd.Parameters.AddWithValue("ToDate", toDate)
			Using dr1 As SqlServerCe.SqlCeDataReader = cmd.ExecuteReader()
				If dr1.Read() = True Then
					If dr1.Item("Expr1") Is System.DBNull.Value Then GoTo label1
					Dim amount As Decimal = dr1.Item("Expr1")
					If amount <= 0 Then GoTo label1
					' Each block's success label jumps past its own Using to the start of the next
					' block. Its failure label only ends that block, so either way the next charge
					' type is queried.
					dt.Rows.Add("Processing Fee", amount) : GoTo label2
				Else
					dr1.Close()
					GoTo label1
				End If
			End Using
label1:
		End Using
label2:
		' The same command and reader pattern is repeated for each charge type, with only the
		' TranType literal and the label pair changing.
		sql = "SELECT Sum(TotalAmt) as Expr1 from LoanAcRegister WHERE TranType = 'EMI Default Charge' and TranDate >= @FromDate and TranDate <= @ToDate"
		Using cmd As New SqlServerCe.SqlCeCommand(sql, dbConnection)
			cmd.Parameters.AddWithValue("FromDate", fromDate)
			cmd.Parameters.AddWithValue("ToDate", toDate)
			Using dr1 As SqlServerCe.SqlCeDataReader = cmd.ExecuteReader()
				If dr1.Read() = True Then
					If dr1.Item("Expr1") Is System.DBNull.Value Then GoTo label3
					Dim amount As Decimal = dr1.Item("Expr1")
					If amount <= 0 Then GoTo label3
					dt.Rows.Add("EMI Default Charge", amount) : GoTo label4
				Else
					dr1.Close()
					GoTo label3
				End If
			End Using
label3:
		End Using
label4:
		sql = "SELECT Sum(TotalAmt) as Expr1 from LoanAcRegister WHERE TranType = 'Late Payment Charge' and TranDate >= @FromDate and TranDate <= @ToDate"
		Using cmd As New SqlServerCe.SqlCeCommand(sql, dbConnection)
			cmd.Parameters.AddWithValue("FromDate", fromDate)
			cmd.Parameters.AddWithValue("ToDate", toDate)
			Using dr1 As SqlServerCe.SqlCeDataReader = cmd.ExecuteReader()
				If dr1.Read() = True Then
					If dr1.Item("Expr1") Is System.DBNull.Value Then GoTo label5
					Dim amount As Decimal = dr1.Item("Expr1")
					If amount <= 0 Then GoTo label5
					dt.Rows.Add("Late Payment Charge", amount) : GoTo label6
				Else
					dr1.Close()
					GoTo label5
				End If
			End Using
label5:
		End Using
label6:
		sql = "SELECT Sum(TotalAmt) as Expr1 from LoanAcRegister WHERE TranType = 'Processing Charge' and TranDate >= @FromDate and TranDate <= @ToDate"
		Using cmd As New SqlServerCe.SqlCeCommand(sql, dbConnection)
			cmd.Parameters.AddWithValue("FromDate", fromDate)
			cmd.Parameters.AddWithValue("ToDate", toDate)
			Using dr1 As SqlServerCe.SqlCeDataReader = cmd.ExecuteReader()
				If dr1.Read() = True Then
					If dr1.Item("Expr1") Is System.DBNull.Value Then GoTo label7
					Dim amount As Decimal = dr1.Item("Expr1")
					If amount <= 0 Then GoTo label7
					dt.Rows.Add("Processing Charge", amount) : GoTo label8
				Else
					dr1.Close()
					GoTo label7
				End If
			End Using
label7:
		End Using
label8:
		sql = "SELECT Sum(TotalAmt) as Expr1 from LoanAcRegister WHERE TranType = 'Verification Charge' and TranDate >= @FromDate and TranDate <= @ToDate"
		Using cmd As New SqlServerCe.SqlCeCommand(sql, dbConnection)
			cmd.Parameters.AddWithValue("FromDate", fromDate)
			cmd.Parameters.AddWithValue("ToDate", toDate)
			Using dr1 As SqlServerCe.SqlCeDataReader = cmd.ExecuteReader()
				If dr1.Read() = True Then
					If dr1.Item("Expr1") Is System.DBNull.Value Then GoTo label9
					Dim amount As Decimal = dr1.Item("Expr1")
					If amount <= 0 Then GoTo label9
					dt.Rows.Add("Verification Charge", amount) : GoTo label10
				Else
					dr1.Close()
					GoTo label9
				End If
			End Using
label9:
		End Using
label10:
		sql = "SELECT Sum(TotalAmt) as Expr1 from LoanAcRegister WHERE TranType = 'Prepayment Charge' and TranDate >= @FromDate and TranDate <= @ToDate"
		Using cmd As New SqlServerCe.SqlCeCommand(sql, dbConnection)
			cmd.Parameters.AddWithValue("FromDate", fromDate)
			cmd.Parameters.AddWithValue("ToDate", toDate)
			Using dr1 As SqlServerCe.SqlCeDataReader = cmd.ExecuteReader()
				If dr1.Read() = True Then
					If dr1.Item("Expr1") Is System.DBNull.Value Then GoTo label11
					Dim amount As Decimal = dr1.Item("Expr1")
					If amount <= 0 Then GoTo label11
					dt.Rows.Add("Prepayment Charge", amount) : GoTo label12
				Else
					dr1.Close()
					GoTo label11
				End If
			End Using
label11:
		End Using
label12:
		sql = "SELECT Sum(TotalAmt) as Expr1 from LoanAcRegister WHERE TranType = 'Foreclosure Charge' and TranDate >= @FromDate and TranDate <= @ToDate"
		Using cmd As New SqlServerCe.SqlCeCommand(sql, dbConnection)
			cmd.Parameters.AddWithValue("FromDate", fromDate)
			cmd.Parameters.AddWithValue("ToDate", toDate)
			Using dr1 As SqlServerCe.SqlCeDataReader = cmd.ExecuteReader()
				If dr1.Read() = True Then
					If dr1.Item("Expr1") Is System.DBNull.Value Then GoTo label13
					Dim amount As Decimal = dr1.Item("Expr1")
					If amount <= 0 Then GoTo label13
					dt.Rows.Add("Foreclosure Charge", amount) : GoTo label14
				Else
					dr1.Close()
					GoTo label13
				End If
			End Using
label13:
		End Using
label14:
		sql = "SELECT Sum(TotalAmt) as Expr1 from LoanAcRegister WHERE TranType = 'Duplicate Statement Fee' and TranDate >= @FromDate and TranDate <= @ToDate"
		Using cmd As New SqlServerCe.SqlCeCommand(sql, dbConnection)
			cmd.Parameters.AddWithValue("FromDate", fromDate)
			cmd.Parameters.AddWithValue("ToDate", toDate)
			Using dr1 As SqlServerCe.SqlCeDataReader = cmd.ExecuteReader()
				If dr1.Read() = True Then
					If dr1.Item("Expr1") Is System.DBNull.Value Then GoTo label15
					Dim amount As Decimal = dr1.Item("Expr1")
					If amount <= 0 Then GoTo label15
					dt.Rows.Add("Duplicate Statement Fee", amount) : GoTo label16
				Else
					dr1.Close()
					GoTo label15
				End If
			End Using
label15:
		End Using
label16:
		' Reached after the last charge type, whichever path the earlier blocks took.
		dbConnection.Close()
		Return dt
	End Function

	'================================================================
	'Sale of fixed assets section
	'================================================================
	Friend Shared Function GetAssetGainOrLoss(fromDate As Date, toDate As Date) As DataTable
		' The Type column is "L" when the asset sold for less than its book value and "P"
		' otherwise. Amount holds the size of the difference.
		Dim dt As New DataTable
		dt.Columns.Add("AcName", GetType(String))
		dt.Columns.Add("Amount", GetType(Decimal))
		dt.Columns.Add("Type", GetType(String))
		dbConnection.Open()
		'GET LIST OF ASSETS
		Dim sql As String
		Dim types As New DataTable
		sql = "SELECT DISTINCT AssetAcName from AssetRegister WHERE TranDate >= @FromDate and TranDate <= @ToDate"
		Using cmd As New SqlServerCe.SqlCeCommand(sql, dbConnection)
			cmd.Parameters.AddWithValue("FromDate", fromDate)
			cmd.Parameters.AddWithValue("ToDate", toDate)
			Using da As New SqlServerCe.SqlCeDataAdapter(cmd)
				da.Fill(types)
			End Using
		End Using

		' As in GetAssetDepreciation, an empty asset list closes the connection before returning.
		If types.Rows.Count <= 0 Then dbConnection.Close() : Return dt

		Dim saleAmount As Decimal = 0
		For Each dr As DataRow In types.Rows
			' Reset for each asset so an earlier asset's sale cannot carry over into this one.
			saleAmount = 0
			sql = "SELECT Sum(Amount) as Expr1 from AssetRegister WHERE AssetAcId = @AssetAccount and TranType = 'Sale' and TranDate >= @FromDate and TranDate <= @ToDate"
			Using cmd As New SqlServerCe.SqlCeCommand(sql, dbConnection)
				cmd.Parameters.AddWithValue("FromDate", fromDate)
				cmd.Parameters.AddWithValue("ToDate", toDate)
				cmd.Parameters.AddWithValue("AssetAccount", dr("AssetAcName").ToString())
				Using dr1 As SqlServerCe.SqlCeDataReader = cmd.ExecuteReader()
					If dr1.Read() = True Then
						If dr1.Item("Expr1") Is System.DBNull.Value Then GoTo label1
						saleAmount = dr1.Item("Expr1")
						' Every path jumps to label1 after the reader block. The sale total is
						' only used as a gate, and the reported figure comes from the history
						' below.
						GoTo label1
					Else
						dr1.Close()
						GoTo label1
					End If
				End Using
			End Using
label1:
			' Assets with no positive sale in the range produce no row.
			If saleAmount <= 0 Then Continue For
			'get acquisition value
			Dim asd As New DataTable
			' Reads the asset's whole history in Id order, not just the range, so that the book
			' value at the time of sale can be rebuilt.
			sql = "SELECT TranType, Amount from AssetRegister WHERE AssetAcName = @AssetAccount order by id asc"
			Using cmd As New SqlServerCe.SqlCeCommand(sql, dbConnection)
				cmd.Parameters.AddWithValue("FromDate", fromDate)
				cmd.Parameters.AddWithValue("ToDate", toDate)
				cmd.Parameters.AddWithValue("AssetAccount", dr("AssetAcName").ToString())
				Using da As New SqlServerCe.SqlCeDataAdapter(cmd)
					da.Fill(asd)
				End Using
			End Using
			Dim totalAc As Decimal = 0
			For Each dr2 As DataRow In asd.Rows
				Select Case dr2("TranType").ToString()
					' Running book value: opening balance and appreciation add, depreciation
					' subtracts.
					Case "Opening Balance" : totalAc = totalAc + Val(dr2("Amount"))
					Case "Appreciate" : totalAc = totalAc + Val(dr2("Amount"))
					Case "Depreciate" : totalAc = totalAc - Val(dr2("Amount"))
					Case "Sale"
						' The first Sale row decides the result. For example, opening 1000 less
						' 300 depreciation leaves 700; a sale of 500 gives "L" 200, and a sale of
						' 900 gives "P" 200.
						If totalAc > Val(dr2("Amount")) Then
							totalAc = totalAc - Val(dr2("Amount"))
							' label3 sits at the end of the outer loop body, so only the first
							' sale in the history is used before moving to the next asset.
							dt.Rows.Add(dr("AssetAcName").ToString(), totalAc, "L") : GoTo label3
						Else
							totalAc = Val(dr2("Amount")) - totalAc
							' A sale exactly equal to the book value falls here and is recorded as
							' "P" with 0.
							dt.Rows.Add(dr("AssetAcName").ToString(), totalAc, "P") : GoTo label3
						End If
				End Select
			Next
label3:
		Next
		dbConnection.Close()
		Return dt
	End Function

	'================================================================
	'Salaries during period
	'================================================================
	Friend Shared Function GetEmployeePayments(fromDate As Date, toDate As Date) As DataTable
		Dim dt As New DataTable
		dt.Columns.Add("AcName", GetType(String))
		dt.Columns.Add("Amount", GetType(Decimal))
		dbConnection.Open()
		'GET LIST OF EMPLOYEES and amounts
		Dim sql As String
		Dim types As New DataTable
		' The join and GROUP BY give one total per employee for EMPLOYEE payments in the range.
		' Employees with no payments produce no row.
		sql = "SELECT E.EmpId, E.EmpName, SUM(P.Amount) as TotalAmount FROM EmployeeRegister E JOIN PaymentRegister P ON E.EmpId = P.AccountId " _
		& "WHERE P.AccountType = 'EMPLOYEE' AND P.TranDate >= @FromDate and P.TranDate <= @ToDate AND P.Deleted = 0 GROUP BY E.EmpId, E.EmpName"
		Using cmd As New SqlServerCe.SqlCeCommand(sql, dbConnection)
			cmd.Parameters.AddWithValue("FromDate", fromDate)
			cmd.Parameters.AddWithValue("ToDate", toDate)
			Using da As New SqlServerCe.SqlCeDataAdapter(cmd)
				da.Fill(types)
			End Using
		End Using

		' The connection closes before the rows are built, since everything needed has already
		' been loaded into memory.
		dbConnection.Close()
		For Each dr As DataRow In types.Rows
			' The label combines id and name as "EmpId - EmpName". CDec throws if a group's sum
			' comes back NULL.
			dt.Rows.Add(dr("EmpId").ToString() & " - " & dr("EmpName").ToString(), CDec(dr("TotalAmount")))
		Next
		Return dt
	End Function
End Class
