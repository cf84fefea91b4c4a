' Builds the bill's totals and its per-rate tax summary, and handles the quantity buttons on the
' cart tiles. RecalculateTotals2 groups each item's tax by rate into _taxSummaryTable, then adds
' the subtotal, round-off, discount and total rows and fills the amount labels.
' RecalculateWithoutTax does the same with no tax rows. A tile click is hit-tested to find which
' element was pressed, and the matching handler runs. The quantity handlers write the new quantity
' and line total to TableHoldRegister in a transaction, update the BillItems row only after
' commit, and then call RecalculateTotals.
Imports System.Data.SqlServerCe
Imports System.Globalization
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Tile
Imports DevExpress.XtraGrid.Views.Tile.ViewInfo

Partial Public Class BillingForm
    Inherits Form

    ''' <summary>
    ''' Each call starts from zero: it resets the running totals and clears the summary table, so it
    ''' can be called again after any cart change without counting anything twice. When _isFirstLoad
    ''' is True, each item contributes CGST and SGST rows; otherwise it contributes IGST rows.
    ''' </summary>
    Private Sub RecalculateTotals2()
        _cgstTotal = 0D
        _igstTotal = 0D
        _sgstTotal = 0D
        _roundOff = 0D
        _discount = 0D
        _taxSummaryTable.Clear()
        Dim cgstRate As String
        Dim sgstRate As String
        Dim igstRate As String
        Dim rowPosition As Integer = 0
        Dim isNewRate As Boolean = True
        _subTotal = 0D
        ' _subTotal sums the TotalPrice of every item, whichever tax branch the item takes.
        For Each itemRow As DataRow In BillItems.Rows
            _subTotal += CDec(itemRow("TotalPrice").ToString)
            If _isFirstLoad = True Then
                cgstRate = itemRow("CGSTRate").ToString
                sgstRate = itemRow("SGSTRate").ToString
                ' The first item always adds new rows. Later items add to an existing row whose
                ' Type and GSTPercent text match the item's rate exactly, so "2.5" and "2.50"
                ' would produce two separate rows.
                If _taxSummaryTable.Rows.Count > 0 Then
                    For Each taxRow As DataRow In _taxSummaryTable.Rows
                        If cgstRate = taxRow("GSTPercent").ToString And taxRow("Type").ToString = "CGST" Then
                            isNewRate = False
                        End If
                        If sgstRate = taxRow("GSTPercent").ToString And taxRow("Type").ToString = "SGST" Then
                            isNewRate = False
                        End If
                    Next
                    ' For example, items priced 100 and 60 at a 2.5% CGST rate give one CGST row
                    ' holding 2.50 and then 2.50 + 1.50 = 4.00.
                    If Not isNewRate Then
                        For Each taxRow As DataRow In _taxSummaryTable.Rows
                            If cgstRate = taxRow("GSTPercent").ToString And taxRow("Type").ToString = "CGST" Then
                                rowPosition = _taxSummaryTable.Rows.IndexOf(taxRow)
                                Dim existingCgst As Decimal = _taxSummaryTable.Rows(rowPosition)("Amount")
                                Dim cgstAmount As Decimal = (CDec(itemRow("TotalPrice").ToString) * CDec(cgstRate)) / 100
                                ' The running total takes the unrounded amount, while the row
                                ' keeps a two-decimal text value that later items read back and
                                ' add to.
                                _cgstTotal += cgstAmount
                                cgstAmount += existingCgst
                                _taxSummaryTable.Rows(rowPosition)("Amount") = Format(cgstAmount, "0.00")
                            End If
                            If sgstRate = taxRow("GSTPercent").ToString And taxRow("Type").ToString = "SGST" Then
                                rowPosition = _taxSummaryTable.Rows.IndexOf(taxRow)
                                Dim existingSgst As Decimal = _taxSummaryTable.Rows(rowPosition)("Amount")
                                Dim sgstAmount As Decimal = (CDec(itemRow("TotalPrice").ToString) * CDec(sgstRate)) / 100
                                _sgstTotal += sgstAmount
                                sgstAmount += existingSgst
                                _taxSummaryTable.Rows(rowPosition)("Amount") = Format(sgstAmount, "0.00")
                            End If
                        Next
                    Else
                        Dim newCgst As Decimal = (CDec(itemRow("TotalPrice").ToString) * CDec(cgstRate)) / 100
                        _taxSummaryTable.Rows.Add("CGST", cgstRate, "Add CGST (" & cgstRate & "%)", Format(newCgst, "0.00"))
                        _cgstTotal += newCgst
                        Dim newSgst As Decimal = (CDec(itemRow("TotalPrice").ToString) * CDec(sgstRate)) / 100
                        _taxSummaryTable.Rows.Add("SGST", sgstRate, "Add SGST (" & sgstRate & "%)", Format(newSgst, "0.00"))
                        _sgstTotal += newSgst
                    End If
                    ' The flag is set back to True after each item so that the next item's rate
                    ' lookup starts fresh.
                    isNewRate = True
                Else
                    Dim firstCgst As Decimal = (CDec(itemRow("TotalPrice").ToString) * CDec(cgstRate)) / 100
                    _taxSummaryTable.Rows.Add("CGST", cgstRate, "Add CGST (" & cgstRate & "%)", Format(firstCgst, "0.00"))
                    _cgstTotal += firstCgst
                    Dim firstSgst As Decimal = (CDec(itemRow("TotalPrice").ToString) * CDec(sgstRate)) / 100
                    _taxSummaryTable.Rows.Add("SGST", sgstRate, "Add SGST (" & sgstRate & "%)", Format(firstSgst, "0.00"))
                    _sgstTotal += firstSgst
                End If
            Else
                igstRate = itemRow("IGSTRate").ToString
                If _taxSummaryTable.Rows.Count > 0 Then
                    For Each taxRow As DataRow In _taxSummaryTable.Rows
                        If igstRate = taxRow("GSTPercent").ToString And taxRow("Type").ToString = "IGST" Then
                            isNewRate = False
                        End If
                    Next
                    If Not isNewRate Then
                        For Each taxRow As DataRow In _taxSummaryTable.Rows
                            If igstRate = taxRow("GSTPercent").ToString And taxRow("Type").ToString = "IGST" Then
                                rowPosition = _taxSummaryTable.Rows.IndexOf(taxRow)
                                Dim existingIgst As Decimal = _taxSummaryTable.Rows(rowPosition)("Amount")
                                Dim igstAmount As Decimal = (CDec(itemRow("TotalPrice").ToString) * CDec(igstRate)) / 100
                                _igstTotal += igstAmount
                                igstAmount += existingIgst
                                _taxSummaryTable.Rows(rowPosition)("Amount") = Format(igstAmount, "0.00")
                            End If
                        Next
                    Else
                        Dim newIgst As Decimal = (CDec(itemRow("TotalPrice").ToString) * CDec(igstRate)) / 100
                        _taxSummaryTable.Rows.Add("IGST", igstRate, "Add IGST (" & igstRate & "%)", Format(newIgst, "0.00"))
                        _igstTotal += newIgst
                    End If
                    isNewRate = True
                Else
                    Dim firstIgst As Decimal = (CDec(itemRow("TotalPrice").ToString) * CDec(igstRate)) / 100
                    _taxSummaryTable.Rows.Add("IGST", igstRate, "Add IGST (" & igstRate & "%)", Format(firstIgst, "0.00"))
                    _igstTotal += firstIgst
                End If
            End If
        Next
        ' Sorting and then calling ToTable replaces _taxSummaryTable with a sorted copy. Only the
        ' tax rows are ordered this way. Rows added after this point stay in the order they are
        ' added, giving SUBTOTAL, the tax rows, ROUND OFF, DISCOUNT and TOTAL.
        _taxSummaryTable.DefaultView.Sort = "GSTPercent ASC"
        _taxSummaryTable = _taxSummaryTable.DefaultView.ToTable()
        ' Each tax total is rounded to two decimals before it is added, so the grand total agrees
        ' with the two-decimal figures shown.
        Dim grandTotal As Decimal = _subTotal + Math.Round(_cgstTotal, 2) + Math.Round(_sgstTotal, 2) + Math.Round(_igstTotal, 2)
        ' _discount was cleared at the start and takes the Discount value only when it is
        ' positive. _adjustment is added as it stands and may be negative.
        If Discount > 0 Then
            _discount = Discount
        End If
        grandTotal -= _discount
        grandTotal += _adjustment
        grandTotal = Math.Round(grandTotal, 2)
        ' Math.Round on a Decimal uses banker's rounding by default. For example, 1234.40 becomes
        ' 1234 and adds a "Round Off (-)" row of 0.40, with _roundOff = -0.40 and BillAmount =
        ' 1234. A value of 1234.50 also rounds to 1234, while 1235.50 rounds to 1236.
        If My.Forms.DashboardForm.RoundOffTotalBillAmount Then
            Dim roundedTotal As Long = Convert.ToInt64(Math.Round(grandTotal, 0))
            ' When the total is already a whole number, no round-off row is added and _roundOff
            ' stays 0.
            If roundedTotal = grandTotal Then
                BillAmount = grandTotal
            Else
                If roundedTotal < grandTotal Then
                    _taxSummaryTable.Rows.Add("ROUND OFF", "", "Round Off (-)", Format(grandTotal - roundedTotal, "0.00"))
                    _roundOff = (grandTotal - roundedTotal) * -1
                End If
                If roundedTotal > grandTotal Then
                    _taxSummaryTable.Rows.Add("ROUND OFF", "", "Round Off (+)", Format(roundedTotal - grandTotal, "0.00"))
                    _roundOff = roundedTotal - grandTotal
                End If
                BillAmount = roundedTotal
            End If
        Else
            BillAmount = grandTotal
        End If
        ' The subtotal row is filled by column position (type, rate, label, amount) and is
        ' inserted at index 0, ahead of the sorted tax rows.
        Dim subTotalRow As DataRow = _taxSummaryTable.NewRow()
        subTotalRow(0) = "SUBTOTAL"
        subTotalRow(1) = ""
        subTotalRow(2) = "Sub Total"
        subTotalRow(3) = Format(_subTotal, "0.00")
        _taxSummaryTable.Rows.InsertAt(subTotalRow, 0)
        If _discount > 0 Then
            _taxSummaryTable.Rows.Add("DISCOUNT", "", "Discount (-)", Format(_discount, "0.00"))
        End If
        _taxSummaryTable.Rows.Add("TOTAL", "", "TOTAL AMOUNT", Format(BillAmount, "0.00"))
        ' The en-IN culture groups digits the Indian way, so 123456.5 is shown as "1,23,456.50".
        TotalAmountLabel.Text = BillAmount.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
        ' This label shows the CGST, SGST and IGST totals.
        TaxAmountLabel.Text = Val(_cgstTotal + _sgstTotal + _igstTotal).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
        SubtotalAmountLabel.Text = _subTotal.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
        Dim qty As String = String.Empty
        Dim salePrice As String = String.Empty
        Dim mrp As String = String.Empty
        Dim saving As Decimal = 0D
        Dim totalSaving As Decimal = 0D
        Dim taxValue As Decimal = 0D
        ' The savings figure compares MRP with the sale price plus IGST only, even when the bill
        ' is using CGST/SGST. For example, MRP 120, sale price 100 and IGST 12% give a taxed price
        ' of 112, a saving of 8 per unit, and 24 for a quantity of 3.
        If My.Forms.DashboardForm.ShowMrpSavings Then
            For Each billRow As DataRow In BillItems.Rows
                ' Rows with a null or empty MRP are skipped entirely. A row where MRP is not above
                ' the taxed price adds nothing to the total.
                If billRow("MRP") IsNot DBNull.Value AndAlso billRow("MRP").ToString <> "" Then
                    mrp = billRow("MRP").ToString
                    salePrice = billRow("SalePrice").ToString
                    taxValue = 0D
                    If billRow("IGSTRate").ToString <> "" Then
                        taxValue = Val(billRow("IGSTRate").ToString)
                    End If
                    If taxValue > 0 Then
                        taxValue = Val(salePrice) * taxValue / 100
                        salePrice += Math.Round(taxValue, 2)
                    End If
                    If Val(mrp) > 0 Then
                        qty = billRow("Qty").ToString
                        saving = Val(mrp) - Val(salePrice)
                        If saving > 0 Then
                            saving *= Val(qty)
                            totalSaving += saving
                        End If
                    End If
                End If
            Next
        End If
        ' The bill discount is counted as part of the customer's saving. The saving labels are
        ' shown only when the result is positive.
        totalSaving += _discount
        If totalSaving < 0 Then
            totalSaving = 0D
        End If
        If totalSaving <= 0 Then
            DiscountAmountLabel.Visible = False
            DiscountLabel.Visible = False
        Else
            DiscountAmountLabel.Visible = True
            DiscountLabel.Visible = True
        End If
        DiscountAmountLabel.Text = totalSaving.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
    End Sub

    ''' <summary>
    ''' Follows the same steps as RecalculateTotals2 but adds no tax. The tax totals stay zero, the
    ''' summary holds only the SUBTOTAL, ROUND OFF, DISCOUNT and TOTAL rows, and TaxAmountLabel is
    ''' not updated.
    ''' </summary>
    Private Sub RecalculateWithoutTax()
        _cgstTotal = 0D
        _igstTotal = 0D
        _sgstTotal = 0D
        _roundOff = 0D
        _discount = 0D
        _taxSummaryTable.Clear()
        _subTotal = 0D
        For Each itemRow As DataRow In BillItems.Rows
            _subTotal += CDec(itemRow("TotalPrice").ToString)
        Next
        Dim grandTotal As Decimal = _subTotal + _cgstTotal + _sgstTotal + _igstTotal
        If Discount > 0 Then
            _discount = Discount
        End If
        grandTotal -= _discount
        grandTotal += _adjustment
        grandTotal = Math.Round(grandTotal, 2)
        ' The round-off logic matches RecalculateTotals2, including banker's rounding to a whole
        ' number.
        If My.Forms.DashboardForm.RoundOffTotalBillAmount Then
            Dim roundedTotal As Long = Convert.ToInt64(Math.Round(grandTotal, 0))
            If roundedTotal = grandTotal Then
                BillAmount = grandTotal
            Else
                If roundedTotal < grandTotal Then
                    _taxSummaryTable.Rows.Add("ROUND OFF", "", "Round Off (-)", Format(grandTotal - roundedTotal, "0.00"))
                    _roundOff = (grandTotal - roundedTotal) * -1
                End If
                If roundedTotal > grandTotal Then
                    _taxSummaryTable.Rows.Add("ROUND OFF", "", "Round Off (+)", Format(roundedTotal - grandTotal, "0.00"))
                    _roundOff = roundedTotal - grandTotal
                End If
                BillAmount = roundedTotal
            End If
        Else
            BillAmount = grandTotal
        End If
        Dim subTotalRow As DataRow = _taxSummaryTable.NewRow()
        subTotalRow(0) = "SUBTOTAL"
        subTotalRow(1) = ""
        subTotalRow(2) = "Sub Total"
        subTotalRow(3) = Format(_subTotal, "0.00")
        _taxSummaryTable.Rows.InsertAt(subTotalRow, 0)
        If _discount > 0 Then
            _taxSummaryTable.Rows.Add("DISCOUNT", "", "Discount (-)", Format(_discount, "0.00"))
        End If
        _taxSummaryTable.Rows.Add("TOTAL", "", "TOTAL AMOUNT", Format(BillAmount, "0.00"))
        TotalAmountLabel.Text = BillAmount.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
        SubtotalAmountLabel.Text = _subTotal.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
        Dim qty As String = String.Empty
        Dim salePrice As String = String.Empty
        Dim mrp As String = String.Empty
        Dim saving As Decimal = 0D
        Dim totalSaving As Decimal = 0D
        ' Unlike RecalculateTotals2, no tax is added to the sale price here, and a row priced
        ' above MRP is not skipped. Its negative saving is summed in, so it lowers the total. The
        ' floor at zero below applies only to the final sum.
        If My.Forms.DashboardForm.ShowMrpSavings Then
            For Each billRow As DataRow In BillItems.Rows
                If billRow("MRP") IsNot DBNull.Value AndAlso billRow("MRP").ToString <> "" Then
                    mrp = billRow("MRP").ToString
                    salePrice = billRow("SalePrice").ToString
                    If Val(mrp) > 0 Then
                        qty = billRow("Qty").ToString
                        saving = Val(mrp) - Val(salePrice)
                        saving *= Val(qty)
                        totalSaving += saving
                    End If
                End If
            Next
        End If
        totalSaving += _discount
        If totalSaving < 0 Then
            totalSaving = 0D
        End If
        If totalSaving <= 0 Then
            DiscountAmountLabel.Visible = False
            DiscountLabel.Visible = False
        Else
            DiscountAmountLabel.Visible = True
            DiscountLabel.Visible = True
        End If
        DiscountAmountLabel.Text = totalSaving.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
    End Sub

    ''' <summary>
    ''' Clicks are ignored while any of the five listed forms is open, so the cart cannot be edited
    ''' during payment or a search.
    ''' </summary>
    Private Sub OnTileItemClick(ByVal sender As Object, ByVal e As TileViewItemClickEventArgs) Handles CartTileView.ItemClick
        Dim helper As New TileClickHelper()
        If Not My.Forms.PaymentForm.Visible AndAlso Not My.Forms.KotHistoryForm.Visible AndAlso Not My.Forms.ReservationSearchForm.Visible AndAlso Not My.Forms.ItemSearchForm.Visible AndAlso Not My.Forms.SaleHistoryForm.Visible Then
            Dim view As TileView = TryCast(sender, TileView)
            ' The focused row handle is used directly as an index into BillItems.Rows, so the
            ' view's row order must match the table's order.
            Dim rowHandle As Integer = view.FocusedRowHandle
            ' ClickPoint must be set, converted to grid client coordinates, before
            ' ContainsClickPoint is used as the FirstOrDefault predicate, because the predicate
            ' finds the tile element under that point.
            helper.ClickPoint = view.GridControl.PointToClient(Control.MousePosition)
            Dim hitInfo As TileViewHitInfo = view.CalcHitInfo(helper.ClickPoint)
            If hitInfo.ItemInfo IsNot Nothing Then
                Dim clickedElement As TileItemElementViewInfo = hitInfo.ItemInfo.Elements.FirstOrDefault(New Func(Of TileItemElementViewInfo, Boolean)(AddressOf helper.ContainsClickPoint))
                If clickedElement IsNot Nothing Then
                    Dim columnIndex As String = clickedElement.Element.ColumnIndex
                    Dim rowIndex As String = clickedElement.Element.RowIndex
                    ' Element positions in the tile template choose the action: row 0, column 7
                    ' deletes the item; row 1, column 3 adds one; row 1, column 5 removes one. A
                    ' click on any other element does nothing.
                    If columnIndex = 7 And rowIndex = 0 Then
                        DeleteItem(rowHandle)
                    End If
                    If columnIndex = 3 And rowIndex = 1 Then
                        IncreaseQuantity(rowHandle)
                    End If
                    If columnIndex = 5 And rowIndex = 1 Then
                        DecreaseQuantity(rowHandle)
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Adds one to the item's quantity and reprices the line at SalePrice times the new quantity.
    ''' For example, a SalePrice of 45.50 going from 2 to 3 gives a line total of 136.50. The stored
    ''' row is matched by the selected table and the item's ItemId.
    ''' </summary>
    Private Sub IncreaseQuantity(ByVal rowIndex As Integer)
        Dim salePrice As Decimal = CDec(BillItems.Rows(rowIndex)("SalePrice"))
        Dim newQty As String = CStr(Val(Val(BillItems.Rows(rowIndex)("Qty")) + 1))
        Dim total As Decimal = salePrice * Val(newQty)
        ' _connection is opened here and closed on every exit path below, whether the write
        ' succeeds or fails.
        _connection.Open()
        Dim transaction As SqlCeTransaction = _connection.BeginTransaction()
        Dim query As String = String.Empty
        query = "UPDATE TableHoldRegister Set Qty = @Qty, TotalPrice = @TotalPrice WHERE TableId = @TableId And ItemId = @ItemId"
        Using command As New SqlCeCommand()
            command.Transaction = transaction
            command.Connection = _connection
            command.CommandType = CommandType.Text
            command.CommandText = query
            With command
                .Parameters.AddWithValue("@Qty", newQty)
                .Parameters.AddWithValue("@TotalPrice", AppUtilities.FormatAmount(CDec(Format(total, "0.00"))))
                .Parameters.AddWithValue("@TableId", TableComboBox.SelectedValue)
                .Parameters.AddWithValue("@ItemId", BillItems.Rows(rowIndex)("ItemId"))
            End With
            ' If the update fails, it is rolled back and the error is shown and logged, and the
            ' method exits before touching BillItems, so memory and the database still agree. If
            ' the rollback itself fails, the grid is also re-enabled.
            Try
                command.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    transaction.Rollback()
                Catch rollbackEx As Exception
                    _connection.Close()
                    DatabaseLogging.LogEvent(rollbackEx.ToString().Substring(0, 250), "Error", "Qty Increase 0 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    CartGrid.Enabled = True
                    Exit Sub
                End Try
                If _connection.State = ConnectionState.Open Then
                    _connection.Close()
                End If
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "Qty Increase")
                Exit Sub
            End Try
        End Using
        ' CommitMode.Immediate makes SQL Server Compact flush the change to the database file as
        ' part of the commit, rather than later.
        transaction.Commit(CommitMode.Immediate)
        If _connection.State = ConnectionState.Open Then
            _connection.Close()
        End If
        ' The in-memory row is changed and accepted only after the database write succeeds.
        BillItems.Rows(rowIndex)("Qty") = Val(newQty)
        BillItems.Rows(rowIndex)("TotalPrice") = AppUtilities.FormatAmount(CDec(Format(total, "0.00")))
        BillItems.AcceptChanges()
        ' Calling RecalculateTotals after the row is accepted keeps the summary and labels in step
        ' with the new line total.
        RecalculateTotals()
    End Sub

    ''' <summary>
    ''' Removes one from the quantity but refuses when the result would be zero or less. For
    ''' example, quantity 1 gives 0, so an alert is shown and nothing is written; the item can only
    ''' leave the cart through the delete element. From 3 at 45.50, the quantity becomes 2 and the
    ''' line total 91.00.
    ''' </summary>
    Private Sub DecreaseQuantity(ByVal rowIndex As Integer)
        Dim salePrice As Decimal = CDec(BillItems.Rows(rowIndex)("SalePrice"))
        Dim newQty As Decimal = Val(BillItems.Rows(rowIndex)("Qty")) - 1
        If newQty <= 0 Then
            MessageBox.Show("You cannot reduce quantity further!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Dim total As Decimal = salePrice * newQty
        ' Uses the same transaction and error handling as IncreaseQuantity. The database is
        ' updated first, and the in-memory row changes only after a successful commit.
        _connection.Open()
        Dim transaction As SqlCeTransaction = _connection.BeginTransaction()
        Dim query As String = String.Empty
        query &= "UPDATE TableHoldRegister Set Qty = @Qty, TotalPrice = @TotalPrice WHERE TableId = @TableId And ItemId = @ItemId"
        Using command As New SqlCeCommand()
            command.Transaction = transaction
            command.Connection = _connection
            command.CommandType = CommandType.Text
            command.CommandText = query
            With command
                .Parameters.AddWithValue("@Qty", Val(newQty))
                .Parameters.AddWithValue("@TotalPrice", AppUtilities.FormatAmount(CDec(Format(total, "0.00"))))
                .Parameters.AddWithValue("@TableId", TableComboBox.SelectedValue)
                .Parameters.AddWithValue("@ItemId", BillItems.Rows(rowIndex)("ItemId"))
            End With
            Try
                command.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    transaction.Rollback()
                Catch rollbackEx As Exception
                    _connection.Close()
                    DatabaseLogging.LogEvent(rollbackEx.ToString().Substring(0, 250), "Error", "Qty Decrease 0 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                If _connection.State = ConnectionState.Open Then
                    _connection.Close()
                End If
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "Qty Decrease")
                Exit Sub
            End Try
        End Using
        transaction.Commit(CommitMode.Immediate)
        If _connection.State = ConnectionState.Open Then
            _connection.Close()
        End If
        ' The in-memory row is updated only after the commit succeeds. AcceptChanges then clears
        ' the row's pending-change state before the totals are rebuilt.
        BillItems.Rows(rowIndex)("Qty") = Val(newQty)
        BillItems.Rows(rowIndex)("TotalPrice") = AppUtilities.FormatAmount(CDec(Format(total, "0.00")))
        BillItems.AcceptChanges()
        RecalculateTotals()
    End Sub
End Class
