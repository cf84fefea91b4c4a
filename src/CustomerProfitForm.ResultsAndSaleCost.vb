' Shows the results of a customer profit search and prices sold stock from purchase lots. When the
' background search finishes, it either closes the form because a close was requested or shows
' amount, COGS and profit or loss totals from _invoiceTable and binds that table to the grid. Wait
' messages depend on the step string held in _currentStep. The date shortcut labels fill both
' pickers and then fire the search button. Sorting the grid sets _isSearchPending, so
' FillReportRows rebuilds the numbered, formatted _reportTable once. CalculateCost takes purchase
' lots oldest first, skipping stock already used by earlier sales.
Partial Public Class CustomerProfitForm
    Inherits Form

    Private Sub OnProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles SearchWorker.ProgressChanged
        ' The wait text depends on _currentStep. STEP 2 shows no percentage, and any other value
        ' leaves the label unchanged.
        Select Case _currentStep
            Case "STEP 1"
                WaitMessageLabel.Text = "Preparing data......" & e.ProgressPercentage & "% complete"
            Case "STEP 2"
                WaitMessageLabel.Text = "Analyzing data......please wait"
            Case "FINAL"
                WaitMessageLabel.Text = "Processing data......" & e.ProgressPercentage & "% complete"
        End Select
    End Sub

    Private Sub OnWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles SearchWorker.RunWorkerCompleted
        ' A close requested while the worker was running is carried out here, after the work has
        ' ended, and the flag is then cleared.
        If _closeRequested Then
            Me.Close()
            _closeRequested = False
        Else
            WaitMessageLabel.Visible = False
            LoadingImage.Visible = False

            ' With no rows, all three labels show zero and no percentage. The grid is hidden but
            ' is still bound below.
            If _invoiceTable.Rows.Count <= 0 Then
                NoRecordsImage.Visible = True
                ResultsGrid.Visible = False
                TotalAmountLabel.Text = "Total Amount : " & Defaults.CurrencySymbol & " 0.00"
                TotalLabel.Text = "Profit : " & Defaults.CurrencySymbol & " 0.00"
                CogsLabel.Text = "Total COGS : " & Defaults.CurrencySymbol & " 0.00"
            Else
                NoRecordsImage.Visible = False
                ResultsGrid.Visible = True
                Dim total As Decimal = 0
                Dim costofGoods As Decimal = 0
                Dim profit As Decimal = 0
                ' Compute returns DBNull when no Amount value is non-null, so that case becomes
                ' zero before the Decimal conversion. The en-IN N2 format groups digits the Indian
                ' way, so 123456.7 shows as 1,23,456.70.
                total = IIf(IsDBNull(_invoiceTable.Compute("SUM(Amount)", "")), "0", _invoiceTable.Compute("SUM(Amount)", ""))
                TotalAmountLabel.Text = "Total Amount : " & Defaults.CurrencySymbol & " " & total.ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN"))
                costofGoods = IIf(IsDBNull(_invoiceTable.Compute("SUM(COGS)", "")), "0", _invoiceTable.Compute("SUM(COGS)", ""))
                CogsLabel.Text = "Total COGS : " & Defaults.CurrencySymbol & " " & costofGoods.ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN"))
                ' The percentage is a markup on cost, not a margin on sales. Amount 1200 and COGS
                ' 1000 give profit 200 and 200 / 1000 * 100 = 20.00 %.
                profit = total - costofGoods
                Dim profitpercent As Decimal = 0
                ' Exactly zero profit shows 0.00 % and skips both branches below.
                If profit = 0 Then
                    TotalLabel.Text = "Profit : " & Defaults.CurrencySymbol & " " & profit.ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN")) + " (" & profitpercent.ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN")) & " %" & ")"
                End If
                If profit > 0 Then
                    ' With zero COGS there is nothing to divide by, so the profit itself is
                    ' multiplied by 100: a profit of 50 shows as 5,000.00 %.
                    If costofGoods = 0 Then
                        profitpercent = profit
                    Else
                        profitpercent = (profit) / costofGoods
                    End If
                    profitpercent = profitpercent * 100
                    TotalLabel.Text = "Profit : " & Defaults.CurrencySymbol & " " & profit.ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN")) + " (" & profitpercent.ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN")) & " %" & ")"
                End If
                ' A loss keeps its minus sign in the amount, but the percentage is made positive.
                ' Amount 800 and COGS 1000 show Loss -200.00 (20.00 %).
                If profit < 0 Then
                    If costofGoods = 0 Then
                        profitpercent = (-1) * profit
                    Else
                        profitpercent = (-1) * profit
                        profitpercent = (profitpercent) / costofGoods
                    End If
                    profitpercent = profitpercent * 100
                    TotalLabel.Text = "Loss : " & Defaults.CurrencySymbol & " " & profit.ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN")) + " (" & profitpercent.ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN")) & " %" & ")"
                End If
            End If

            ' Columns 4 to 6 get the en-IN provider so their numbers group like the labels do. The
            ' grid must already have at least seven columns here, even when it is hidden.
            ResultsGrid.Columns(4).DefaultCellStyle.FormatProvider = System.Globalization.CultureInfo.GetCultureInfo("en-IN")
            ResultsGrid.Columns(5).DefaultCellStyle.FormatProvider = System.Globalization.CultureInfo.GetCultureInfo("en-IN")
            ResultsGrid.Columns(6).DefaultCellStyle.FormatProvider = System.Globalization.CultureInfo.GetCultureInfo("en-IN")

            ResultsGrid.DataSource = _invoiceTable
            ResultsGrid.ClearSelection()
            ResultsGrid.PerformLayout()
        End If
    End Sub

    Private Sub OnItemSelected(ByVal sender As Object, ByVal e As System.EventArgs) Handles TypeComboBox.SelectedIndexChanged
        ' Keeps the raw selected item, which is Nothing when the selection is cleared.
        _clientFilter = TypeComboBox.SelectedItem
    End Sub

    ''' <summary>
    ''' Each shortcut sets both ends of the range and then clicks SearchButton, so the search runs
    ''' just as it would after a manual click.
    ''' </summary>
    Private Sub SetRangeToToday(ByVal sender As Object, ByVal e As System.EventArgs) Handles TodayLabel.Click
        FromDatePicker.Value = Now
        UptoDatePicker.Value = Now
        SearchButton.PerformClick()
    End Sub
    Private Sub SetRangeToYesterday(ByVal sender As Object, ByVal e As System.EventArgs) Handles YesterdayLabel.Click
        ' Yesterday puts the same day in both pickers, using the offset passed to
        ' AppUtilities.AddDaysTo.
        FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -1)
        UptoDatePicker.Value = AppUtilities.AddDaysTo(Now, -1)
        SearchButton.PerformClick()
    End Sub
    Private Sub SetRangeToLastWeek(ByVal sender As Object, ByVal e As System.EventArgs) Handles Last7DaysLabel.Click
        FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -7)
        UptoDatePicker.Value = Now
        SearchButton.PerformClick()
    End Sub
    Private Sub SetRangeToLastMonth(ByVal sender As Object, ByVal e As System.EventArgs) Handles Last30DaysLabel.Click
        FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -30)
        UptoDatePicker.Value = Now
        SearchButton.PerformClick()
    End Sub

    Private Sub FillReportRows()
        ' The rebuild runs only while _isSearchPending is set, and the flag is cleared afterwards.
        ' Repeated calls after one sort therefore do the work once.
        If _isSearchPending Then
            Dim accountid As String = String.Empty
            Dim clientname As String = String.Empty
            Dim shopname As String = String.Empty
            Dim contactno As String = String.Empty
            Dim amount As String = String.Empty
            Dim cogs As String = String.Empty
            Dim margin As String = String.Empty

            _reportTable.Clear()
            Dim i As Integer = 1
            ' ToTable copies the DefaultView in its current sort and filter order. A grid bound to
            ' a DataTable sorts through that view, so a grid sort changes the order of the report
            ' rows.
            For Each reader As DataRow In _invoiceTable.DefaultView.ToTable().Rows
                ' The first column is a running serial starting at 1, not an id. The next columns
                ' hold AccountId, ClientName and ContactNo in that order, whatever the local names
                ' say.
                accountid = CStr(i)
                clientname = reader("AccountId").ToString()
                shopname = reader("ClientName").ToString()
                contactno = reader("ContactNo").ToString()
                ' Amount and COGS become en-IN N2 text. CDec throws on DBNull, so both columns
                ' must hold a value in every row.
                amount = Val(CDec(reader("Amount"))).ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN"))
                cogs = Val(CDec(reader("COGS"))).ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN"))
                margin = reader("Margin").ToString()
                _reportTable.Rows.Add(accountid, clientname, shopname, contactno, amount, cogs, margin)
                i = i + 1
            Next

            _isSearchPending = False
        End If
    End Sub

    ''' <summary>
    ''' Only marks the report as stale; FillReportRows does the rebuild the next time it is called.
    ''' </summary>
    Private Sub MarkForRefresh(ByVal sender As Object, ByVal e As System.EventArgs) Handles ResultsGrid.Sorted
        _isSearchPending = True
    End Sub

    ''' <summary>
    ''' Returns the cost of sale_qty units of sale_id. Item rows whose StockTrackerId is below p
    ''' count as already sold, and their DrQty is taken off the oldest purchase lots before this
    ''' sale is priced.
    ''' </summary>
    Function CalculateCost(ByVal sale_id As String, ByVal sale_qty As Decimal, ByVal p As Integer) As Decimal
        Dim compute_rate As Decimal = 0
        Dim items_stock_purprice As Decimal = 0
        Dim Qty_Adjusted As Decimal = sale_qty
        Dim item_other_purchases_count As Decimal = sale_qty
        Dim rowPurchase As DataRow()
        ' Lots are ordered oldest first by StockTrackerId. sale_id is quoted here but bare in the
        ' _exportTable filters, so it must be a valid number there.
        rowPurchase = _purchaseTable.Select("ProductId='" & sale_id & "'", "StockTrackerId ASC")
        Dim rowSale As DataRow() = _itemTable.Select("ItemId='" & sale_id & "'", "")
        Dim qty_available As Decimal = 0
        If rowSale.Length > 0 Then
            For Each itemrow As DataRow In rowSale.CopyToDataTable().Rows
                If Val(itemrow("StockTrackerId")) < p Then
                    qty_available = qty_available + Val(itemrow("DrQty"))
                End If
            Next
        End If

        If rowPurchase.Length > 0 Then
            '-- Adjust sale count with purchase at current stock index capacity.
            Dim dtPurchase As DataTable = rowPurchase.CopyToDataTable()
            Dim counter As Integer = 0
            ' Lots fully covered by earlier sales are deleted. The first lot only partly covered
            ' keeps just its unused quantity, and the walk stops there. For example, 6 earlier
            ' units against lots of 4 and 8 remove the first lot and leave 6 units of the second.
            For Each presence As DataRow In dtPurchase.Rows
                If qty_available >= Val(presence("Qty")) Then
                    qty_available = qty_available - Val(presence("Qty"))
                    presence.Delete()
                Else
                    dtPurchase.Rows(counter)("Qty") = Val(presence("Qty")) - qty_available
                    Exit For
                End If
                counter = counter + 1
            Next
            ' AcceptChanges drops the deleted lots, so the pricing loop sees only what is left.
            dtPurchase.AcceptChanges()

            ' Each lot adds price * Qty until the lot where the sale runs out, which adds its
            ' price times the units still needed before it. For example, a sale of 10 against lots
            ' of 4 at 50 and 6 at 60 gives 200 + 6 * 60 = 560.
            For Each pur As DataRow In dtPurchase.Rows
                item_other_purchases_count = Qty_Adjusted
                Qty_Adjusted = Qty_Adjusted - Val(pur("Qty"))
                If Qty_Adjusted <= 0 Then
                    items_stock_purprice = CDec(pur("PurchasePrice"))
                    compute_rate = compute_rate + items_stock_purprice * item_other_purchases_count
                    Exit For
                Else
                    items_stock_purprice = CDec(pur("PurchasePrice"))
                    compute_rate = compute_rate + items_stock_purprice * Val(pur("Qty"))
                End If
            Next

            If Qty_Adjusted > 0 Then
                '-- Sales is more than stocks and still need to find stocks for this sales.
                Dim last_purprice As String = String.Empty
                ' Units beyond the remaining lots are priced at the last lot's price. Only when no
                ' lot is left does the price come from _exportTable, using the highest-ID row with
                ' Deleted = 0.
                If dtPurchase.Rows.Count > 0 Then
                    last_purprice = CStr(Convert.ToDecimal(dtPurchase.Rows(dtPurchase.Rows.Count - 1)("PurchasePrice")))
                End If
                Dim unfilled_sales_qty_found As DataRow() = _exportTable.Select("Deleted = 0 and Id=" & sale_id, "ID DESC")
                If unfilled_sales_qty_found.Length > 0 Then
                    If last_purprice = String.Empty Then
                        items_stock_purprice = Val(unfilled_sales_qty_found(0)("PurchasePrice").ToString())
                    Else
                        items_stock_purprice = Val(last_purprice)
                    End If
                    Dim c_seperation As Decimal = items_stock_purprice * Qty_Adjusted
                    compute_rate = compute_rate + c_seperation
                Else
                    ' When no live row exists and no lot price was found, the first Deleted = 1
                    ' row is indexed directly, so such a row must exist for this id.
                    Dim deletedPurchases As DataRow() = _exportTable.Select("Deleted = 1 and Id=" & sale_id, "ID Desc")
                    If last_purprice = String.Empty Then
                        items_stock_purprice = Val(deletedPurchases(0)("PurchasePrice").ToString())
                    Else
                        items_stock_purprice = Val(last_purprice)
                    End If
                    Dim single_time As Decimal = items_stock_purprice * Qty_Adjusted
                    compute_rate = compute_rate + single_time
                End If
            End If
        Else
            ' With no purchase lots at all, the whole quantity is priced at one export price,
            ' again preferring a live row over a deleted one.
            Dim latestPurchases As DataRow() = _exportTable.Select("Deleted = 0 and Id=" & sale_id, "ID Desc")
            If latestPurchases.Length > 0 Then
                items_stock_purprice = Val(latestPurchases(0)("PurchasePrice").ToString())
                compute_rate = items_stock_purprice * sale_qty
            Else
                Dim deletedLatestPurchases As DataRow() = _exportTable.Select("Deleted = 1 and Id=" & sale_id, "ID Desc")
                items_stock_purprice = Val(deletedLatestPurchases(0)("PurchasePrice").ToString())
                compute_rate = items_stock_purprice * sale_qty
            End If
        End If
        Return compute_rate
    End Function
End Class
