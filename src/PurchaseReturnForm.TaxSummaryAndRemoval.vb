' Builds the tax summary grid of a purchase return and removes item lines. BuildInvoiceTaxRows and
' BuildTotalsOnly both read the items in GridItemsTable, reset the form-level accumulators, refill
' ItemsTable and bind it to ProductGrid. BuildInvoiceTaxRows splits tax by type and rate, while
' BuildTotalsOnly shows only subtotal, shipping, round-off and total. OnShippingChanged and
' RemoveParticular update shipping or the item list and then call ApplyTaxMode to rebuild the
' summary. The accumulators, _shippingAmount and _totalAmount are form state that other code of
' the class can read after a rebuild.
Imports System.Globalization

Partial Public Class PurchaseReturnForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set by Val from ShippingAmountBox, so blank or non-numeric text gives 0. OnShippingChanged
    ''' refreshes it on every edit, so BuildInvoiceTaxRows can add it to the net total even when the
    ''' shipping tax rate is 0 and that method does not reread the box.
    ''' </summary>
    Dim _shippingAmount As Decimal

    ''' <summary>
    ''' Rebuilds ItemsTable from GridItemsTable with one row per GST type and rate, then cess,
    ''' shipping, TCS and round-off, with SUBTOTAL first and TOTAL last. Every accumulator is reset
    ''' first so repeated calls do not add to earlier results.
    ''' </summary>
    Private Sub BuildInvoiceTaxRows()
        ' In this method _balanceAmount accumulates the SGST total. _discountAmount is not reset;
        ' it is only read below, as a value kept elsewhere.
        _cgstTotal = 0
        _igstTotal = 0
        _balanceAmount = 0
        _cessTotal = 0
        _discountAmount2 = 0
        _tcsAmount = 0
        ItemsTable.Clear()

        ' Rates are kept as text because existing tax rows are matched by string equality on
        ' GSTPercent, so "9" and "9.00" would give separate rows.
        Dim cgstRate As String = String.Empty
        Dim sgstRate As String = String.Empty
        Dim igstRate As String = String.Empty
        Dim cessRate As String = String.Empty
        Dim rowIndex As Integer = 0
        ' Each item starts out assuming its rate is new; the flag is set back to True after every
        ' merge check.
        Dim isNewRate As Boolean = True

        _grossAmount = 0
        For Each row As DataRow In GridItemsTable.Rows
            ' TotalPrice is the taxable value of the line and is summed into the subtotal before
            ' any tax.
            _grossAmount += CDec(row("TotalPrice").ToString)
            ' Same-state returns split tax into CGST and SGST rows; otherwise one IGST row per
            ' rate is used.
            If IsSameState = True Then
                cgstRate = row("CGSTRate").ToString
                sgstRate = row("SGSTRate").ToString
                cessRate = row("CessRate").ToString

                ' Val gives 0 for a blank rate, so such lines add no cess. Cess is only
                ' accumulated here and later shown as a single CESS row, e.g. 1000 at 12% adds
                ' 120.
                If Val(cessRate) > 0 Then
                    Dim cess As Decimal = ((CDec(row("TotalPrice").ToString) * CDec(cessRate)) / 100)
                    _cessTotal += cess
                End If

                ' With ItemsTable still empty, the first item goes straight to the add branch
                ' below.
                If ItemsTable.Rows.Count > 0 Then
                    For Each taxRow As DataRow In ItemsTable.Rows
                        ' A match on either the CGST or the SGST rate alone is enough to take the
                        ' merge path.
                        If cgstRate = taxRow("GSTPercent").ToString And taxRow("Type").ToString = "CGST" Then
                            isNewRate = False
                        End If
                        If sgstRate = taxRow("GSTPercent").ToString And taxRow("Type").ToString = "SGST" Then
                            isNewRate = False
                        End If
                    Next

                    ' Merge path: every existing row whose type and rate match gets this item's
                    ' tax added to its Amount, and the same tax goes into the running total. For
                    ' example, a CGST 9% row holding 90 plus an item of 500 becomes 135.
                    If isNewRate = False Then
                        For Each taxRow As DataRow In ItemsTable.Rows
                            If cgstRate = taxRow("GSTPercent").ToString And taxRow("Type").ToString = "CGST" Then
                                rowIndex = ItemsTable.Rows.IndexOf(taxRow)
                                Dim existingAmount As Decimal = ItemsTable.Rows(rowIndex)("Amount")

                                ' Tax is TotalPrice × rate / 100, e.g. 1000 × 9 / 100 = 90.
                                Dim cgstamt As Decimal = (CDec(row("TotalPrice").ToString) * CDec(cgstRate)) / 100
                                _cgstTotal += cgstamt
                                cgstamt = cgstamt + existingAmount
                                ' The row keeps its running amount at full precision and is
                                ' formatted to two decimals once all amounts are added, like
                                ' _cgstTotal, so two lines of 100.05 at 9% give 18.01 in both.
                                ItemsTable.Rows(rowIndex)("Amount") = cgstamt
                            End If
                            ' Same merge for SGST, with its total kept in _balanceAmount.
                            If sgstRate = taxRow("GSTPercent").ToString And taxRow("Type").ToString = "SGST" Then
                                rowIndex = ItemsTable.Rows.IndexOf(taxRow)
                                Dim existingAmount As Decimal = ItemsTable.Rows(rowIndex)("Amount")

                                Dim sgstamt As Decimal = (CDec(row("TotalPrice").ToString) * CDec(sgstRate)) / 100
                                _balanceAmount += sgstamt
                                sgstamt = sgstamt + existingAmount
                                ItemsTable.Rows(rowIndex)("Amount") = sgstamt
                            End If
                        Next
                    Else
                        ' A new rate adds one CGST and one SGST row in column order Type,
                        ' GSTPercent, label, Amount.
                        Dim cgstamt As Decimal = (CDec(row("TotalPrice").ToString) * CDec(cgstRate)) / 100
                        ItemsTable.Rows.Add("CGST", cgstRate, "Add CGST (" & cgstRate & "%)", cgstamt)
                        _cgstTotal += cgstamt

                        Dim sgstamt As Decimal = (CDec(row("TotalPrice").ToString) * CDec(sgstRate)) / 100
                        ItemsTable.Rows.Add("SGST", sgstRate, "Add SGST (" & sgstRate & "%)", sgstamt)
                        _balanceAmount += sgstamt
                    End If
                    isNewRate = True
                Else
                    Dim cgstamt As Decimal = (CDec(row("TotalPrice").ToString) * CDec(cgstRate)) / 100
                    ItemsTable.Rows.Add("CGST", cgstRate, "Add CGST (" & cgstRate & "%)", cgstamt)
                    _cgstTotal += cgstamt

                    Dim sgstamt As Decimal = (CDec(row("TotalPrice").ToString) * CDec(sgstRate)) / 100
                    ItemsTable.Rows.Add("SGST", sgstRate, "Add SGST (" & sgstRate & "%)", sgstamt)
                    _balanceAmount += sgstamt
                End If
            Else
                ' Interstate lines use only IGSTRate, plus cess.
                igstRate = row("IGSTRate").ToString
                cessRate = row("CessRate").ToString

                If Val(cessRate) > 0 Then
                    Dim cess As Decimal = ((CDec(row("TotalPrice").ToString) * CDec(cessRate)) / 100)
                    _cessTotal += cess
                End If

                If ItemsTable.Rows.Count > 0 Then
                    For Each taxRow As DataRow In ItemsTable.Rows
                        If igstRate = taxRow("GSTPercent").ToString And taxRow("Type").ToString = "IGST" Then
                            isNewRate = False
                        End If
                    Next

                    If isNewRate = False Then
                        For Each taxRow As DataRow In ItemsTable.Rows
                            If igstRate = taxRow("GSTPercent").ToString And taxRow("Type").ToString = "IGST" Then
                                rowIndex = ItemsTable.Rows.IndexOf(taxRow)
                                Dim existingAmount As Decimal = ItemsTable.Rows(rowIndex)("Amount")

                                ' cgstamt here holds the IGST amount for this line.
                                Dim cgstamt As Decimal = (CDec(row("TotalPrice").ToString) * CDec(igstRate)) / 100
                                _igstTotal += cgstamt
                                cgstamt = cgstamt + existingAmount
                                ItemsTable.Rows(rowIndex)("Amount") = cgstamt
                            End If
                        Next
                    Else
                        Dim cgstamt As Decimal = (CDec(row("TotalPrice").ToString) * CDec(igstRate)) / 100
                        ItemsTable.Rows.Add("IGST", igstRate, "Add IGST (" & igstRate & "%)", cgstamt)
                        _igstTotal += cgstamt
                    End If
                    isNewRate = True
                Else
                    Dim cgstamt As Decimal = (CDec(row("TotalPrice").ToString) * CDec(igstRate)) / 100
                    ItemsTable.Rows.Add("IGST", igstRate, "Add IGST (" & igstRate & "%)", cgstamt)
                    _igstTotal += cgstamt
                End If
            End If
        Next

        ' Shipping is taxed only when the checkbox is ticked and the rate read from
        ' ShippingTaxCombo by Val is above 0.
        If ShippingCheckBox.Checked = True Then
            If Val(ShippingTaxCombo.Text) > 0 Then
                _shippingAmount = Val(ShippingAmountBox.Text)

                If IsSameState = True Then
                    ' The shipping rate is halved for CGST and SGST and stored as text, e.g. 18
                    ' gives "9" and 5 gives "2.5", so it merges with item rows whose GSTPercent
                    ' text is the same.
                    cgstRate = Math.Round(Val(ShippingTaxCombo.Text) / 2, 2)
                    sgstRate = Math.Round(Val(ShippingTaxCombo.Text) / 2, 2)
                    ' Cess on shipping uses ShippingCessRate and joins the same cess total as the
                    ' items.
                    cessRate = ShippingCessRate
                    If Val(cessRate) > 0 Then
                        Dim cess As Decimal = ((_shippingAmount * CDec(cessRate)) / 100)
                        _cessTotal += cess
                    End If

                    If ItemsTable.Rows.Count > 0 Then
                        For Each taxRow As DataRow In ItemsTable.Rows
                            If cgstRate = taxRow("GSTPercent").ToString And taxRow("Type").ToString = "CGST" Then
                                isNewRate = False
                            End If
                            If sgstRate = taxRow("GSTPercent").ToString And taxRow("Type").ToString = "SGST" Then
                                isNewRate = False
                            End If
                        Next

                        If isNewRate = False Then
                            For Each taxRow As DataRow In ItemsTable.Rows
                                If cgstRate = taxRow("GSTPercent").ToString And taxRow("Type").ToString = "CGST" Then
                                    rowIndex = ItemsTable.Rows.IndexOf(taxRow)
                                    Dim existingAmount As Decimal = ItemsTable.Rows(rowIndex)("Amount")

                                    ' Shipping tax follows the item formula, e.g. 500 × 9 / 100 =
                                    ' 45.
                                    Dim cgstamt As Decimal = (_shippingAmount * CDec(cgstRate)) / 100
                                    _cgstTotal += cgstamt
                                    cgstamt = cgstamt + existingAmount
                                    ' Stored as formatted text; the formatting loop below reads it
                                    ' back through CDec.
                                    ItemsTable.Rows(rowIndex)("Amount") = Format(cgstamt, "0.00")
                                End If
                                If sgstRate = taxRow("GSTPercent").ToString And taxRow("Type").ToString = "SGST" Then
                                    rowIndex = ItemsTable.Rows.IndexOf(taxRow)
                                    Dim existingAmount As Decimal = ItemsTable.Rows(rowIndex)("Amount")

                                    Dim sgstamt As Decimal = (_shippingAmount * CDec(sgstRate)) / 100
                                    _balanceAmount += sgstamt
                                    sgstamt = sgstamt + existingAmount
                                    ItemsTable.Rows(rowIndex)("Amount") = Format(sgstamt, "0.00")
                                End If
                            Next
                        Else
                            Dim cgstamt As Decimal = (_shippingAmount * CDec(cgstRate)) / 100
                            ItemsTable.Rows.Add("CGST", cgstRate, "Add CGST (" & cgstRate & "%)", Format(cgstamt, "0.00"))
                            _cgstTotal += cgstamt

                            Dim sgstamt As Decimal = (_shippingAmount * CDec(sgstRate)) / 100
                            ItemsTable.Rows.Add("SGST", sgstRate, "Add SGST (" & sgstRate & "%)", Format(sgstamt, "0.00"))
                            _balanceAmount += sgstamt
                        End If
                        isNewRate = True
                    Else
                        Dim cgstamt As Decimal = (_shippingAmount * CDec(cgstRate)) / 100
                        ItemsTable.Rows.Add("CGST", cgstRate, "Add CGST (" & cgstRate & "%)", Format(cgstamt, "0.00"))
                        _cgstTotal += cgstamt

                        Dim sgstamt As Decimal = (_shippingAmount * CDec(sgstRate)) / 100
                        ItemsTable.Rows.Add("SGST", sgstRate, "Add SGST (" & sgstRate & "%)", Format(sgstamt, "0.00"))
                        _balanceAmount += sgstamt
                    End If
                Else
                    ' The full shipping rate becomes the IGST rate text, e.g. "18".
                    igstRate = Val(ShippingTaxCombo.Text)
                    cessRate = ShippingCessRate
                    If Val(cessRate) > 0 Then
                        Dim cess As Decimal = ((_shippingAmount * CDec(cessRate)) / 100)
                        _cessTotal += cess
                    End If

                    If ItemsTable.Rows.Count > 0 Then
                        For Each taxRow As DataRow In ItemsTable.Rows
                            If igstRate = taxRow("GSTPercent").ToString And taxRow("Type").ToString = "IGST" Then
                                isNewRate = False
                            End If
                        Next

                        If isNewRate = False Then
                            For Each taxRow As DataRow In ItemsTable.Rows
                                If igstRate = taxRow("GSTPercent").ToString And taxRow("Type").ToString = "IGST" Then
                                    rowIndex = ItemsTable.Rows.IndexOf(taxRow)
                                    Dim existingAmount As Decimal = ItemsTable.Rows(rowIndex)("Amount")

                                    Dim cgstamt As Decimal = (_shippingAmount * CDec(igstRate)) / 100
                                    _igstTotal += cgstamt
                                    cgstamt = cgstamt + existingAmount
                                    ItemsTable.Rows(rowIndex)("Amount") = Format(cgstamt, "0.00")
                                End If
                            Next
                        Else
                            Dim cgstamt As Decimal = (_shippingAmount * CDec(igstRate)) / 100
                            ItemsTable.Rows.Add("IGST", igstRate, "Add IGST (" & igstRate & "%)", Format(cgstamt, "0.00"))
                            _igstTotal += cgstamt
                        End If
                        isNewRate = True
                    Else
                        Dim cgstamt As Decimal = (_shippingAmount * CDec(igstRate)) / 100
                        ItemsTable.Rows.Add("IGST", igstRate, "Add IGST (" & igstRate & "%)", Format(cgstamt, "0.00"))
                        _igstTotal += cgstamt
                    End If
                End If
            End If
        End If

        ' Tax rows are formatted to two decimals once all amounts are added.
        For Each srow As DataRow In ItemsTable.Rows
            ' Every tax row, whether added from items or shipping, ends up as text with two
            ' decimals.
            srow("Amount") = Format(CDec(srow("Amount")), "0.00")
        Next
        ' ToTable returns a new sorted DataTable, so ItemsTable now refers to that copy. Rows
        ' added after this point follow the sorted tax rows.
        ItemsTable.DefaultView.Sort = "GSTPercent ASC"
        ItemsTable = ItemsTable.DefaultView.ToTable()

        ' Cess is shown as one row, after all GST rows.
        If _cessTotal > 0 Then
            ItemsTable.Rows.Add("CESS", "", "Add Cess", Format(_cessTotal, "0.00"))
        End If

        If ShippingCheckBox.Checked = True Then
            If _shippingAmount > 0 Then
                ' The shipping charge gets its own row, separate from the tax on it.
                ItemsTable.Rows.Add("SHIPPING", "", "Shipping (+)", Format(_shippingAmount, "0.00"))
            End If
        End If

        ' TCS applies only when tax is shown and a TCS option other than the first entry is
        ' selected.
        If Defaults.ShowTax = True Then
            If TcsComboBox.SelectedIndex > 0 Then
                Dim tcsRate As Decimal = Val(BillingData.GetTcsRate(TcsComboBox.SelectedValue))
                Dim tcsvalue As Decimal = 0.00
                If tcsRate > 0 Then
                    ' The TCS base is gross plus each tax and cess rounded to two places; shipping
                    ' and discount are left out. For example, 10000 + 900 + 900 = 11800 at 0.1%
                    ' gives 11.8.
                    tcsvalue = (Val((_grossAmount + Math.Round(_cgstTotal, 2) + Math.Round(_balanceAmount, 2) + Math.Round(_igstTotal, 2) + Math.Round(_cessTotal, 2))) * tcsRate / 100)
                Else
                    tcsvalue = 0.00
                End If
                ' N0 rounds to a whole number, so 11.8 becomes 12, both in the stored amount and
                ' in the row.
                _tcsAmount = Format(tcsvalue, "N0")
                ItemsTable.Rows.Add("TCS", "", TcsComboBox.SelectedValue & " (+)", Format(tcsvalue, "N0"))
            End If
        End If

        ' The net total is gross plus rounded taxes, cess and TCS, less _discountAmount, plus
        ' shipping when ticked, then rounded to two places.
        Dim netTotal As Decimal = _grossAmount + Math.Round(_cgstTotal, 2) + Math.Round(_balanceAmount, 2) + Math.Round(_igstTotal, 2) + Math.Round(_cessTotal, 2) + Math.Round(_tcsAmount, 2)
        netTotal = netTotal - _discountAmount
        If ShippingCheckBox.Checked = True Then
            netTotal = netTotal + _shippingAmount
        End If
        netTotal = Math.Round(netTotal, 2)

        ' Math.Round on a Decimal rounds halves to even, so 100.50 gives 100 with Round Off (-)
        ' 0.50 and 101.50 gives 102 with Round Off (+) 0.50. _discountAmount2 keeps the signed
        ' difference and stays 0 when the total is already whole.
        If My.Forms.DashboardForm.RoundOffTotalBillAmount = True Then
            Dim roundoff As Int64 = Convert.ToInt64(Math.Round(netTotal, 0))

            If roundoff < netTotal Then
                ItemsTable.Rows.Add("ROUND OFF", "", "Round Off (-)", Format(netTotal - roundoff, "0.00"))
                _discountAmount2 = (netTotal - roundoff) * (-1)
            End If

            If roundoff > netTotal Then
                ItemsTable.Rows.Add("ROUND OFF", "", "Round Off (+)", Format(roundoff - netTotal, "0.00"))
                _discountAmount2 = roundoff - netTotal
            End If
            _totalAmount = roundoff
        Else
            _totalAmount = netTotal
        End If

        ' SUBTOTAL is inserted at index 0 only after all other rows exist, so it sits above the
        ' sorted tax rows. Item indexes 0 to 3 are Type, GSTPercent, label and Amount.
        Dim clone As DataRow
        clone = ItemsTable.NewRow
        clone.Item(0) = "SUBTOTAL"
        clone.Item(1) = ""
        clone.Item(2) = "Sub Total"
        clone.Item(3) = Format(_grossAmount, "0.00")
        ItemsTable.Rows.InsertAt(clone, 0)

        ' TOTAL is always the last row.
        ItemsTable.Rows.Add("TOTAL", "", "TOTAL AMOUNT ", Format(_totalAmount, "0.00"))

        ProductGrid.AutoGenerateColumns = False
        ' Column 1 is formatted with the en-IN culture, which gives Indian digit grouping.
        ProductGrid.Columns(1).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        ProductGrid.DataSource = ItemsTable
        ProductGrid.ClearSelection()
        ProductGrid.ReadOnly = True
        ' Scrolls to the last row so TOTAL stays visible. At least SUBTOTAL and TOTAL exist here,
        ' so the index is valid.
        ProductGrid.FirstDisplayedScrollingRowIndex = ProductGrid.RowCount - 1
    End Sub

    ''' <summary>
    ''' Builds the summary without any tax rows. Because the tax accumulators are reset to 0, the
    ''' total reduces to gross less discount plus shipping.
    ''' </summary>
    Private Sub BuildTotalsOnly()
        _cgstTotal = 0
        _balanceAmount = 0
        _igstTotal = 0
        _cessTotal = 0
        _discountAmount2 = 0
        ItemsTable.Clear()

        _grossAmount = 0
        For Each row As DataRow In GridItemsTable.Rows
            _grossAmount += CDec(row("TotalPrice").ToString)
        Next

        If ShippingCheckBox.Checked = True Then
            ' Unlike the taxed path, shipping is reread here whenever the box is ticked, whatever
            ' its tax rate.
            _shippingAmount = Val(ShippingAmountBox.Text)
            If _shippingAmount > 0 Then
                ItemsTable.Rows.Add("SHIPPING", "", "Shipping (+)", Format(_shippingAmount, "0.00"))
            End If
        End If

        ' The tax terms are all 0 here, and the sum is not rounded to two places before the
        ' round-off step.
        Dim netTotal As Decimal = _grossAmount + _cgstTotal + _balanceAmount + _igstTotal
        netTotal = netTotal - _discountAmount
        If ShippingCheckBox.Checked = True Then
            netTotal = netTotal + _shippingAmount
        End If

        ' Round-off works as in BuildInvoiceTaxRows, with half-to-even rounding and the signed
        ' difference kept in _discountAmount2.
        If My.Forms.DashboardForm.RoundOffTotalBillAmount = True Then
            Dim roundoff As Int64 = Convert.ToInt64(Math.Round(netTotal, 0))

            If roundoff < netTotal Then
                ItemsTable.Rows.Add("ROUND OFF", "", "Round Off (-)", Format(netTotal - roundoff, "0.00"))
                _discountAmount2 = (netTotal - roundoff) * (-1)
            End If

            If roundoff > netTotal Then
                ItemsTable.Rows.Add("ROUND OFF", "", "Round Off (+)", Format(roundoff - netTotal, "0.00"))
                _discountAmount2 = roundoff - netTotal
            End If
            _totalAmount = roundoff
        Else
            _totalAmount = netTotal
        End If

        ' SUBTOTAL goes first and TOTAL last, matching the taxed layout.
        Dim clone As DataRow
        clone = ItemsTable.NewRow
        clone.Item(0) = "SUBTOTAL"
        clone.Item(1) = ""
        clone.Item(2) = "Sub Total"
        clone.Item(3) = Format(_grossAmount, "0.00")
        ItemsTable.Rows.InsertAt(clone, 0)

        ItemsTable.Rows.Add("TOTAL", "", "TOTAL AMOUNT ", Format(_totalAmount, "0.00"))

        ProductGrid.AutoGenerateColumns = False
        ProductGrid.Columns(1).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        ProductGrid.DataSource = ItemsTable
        ProductGrid.ClearSelection()
        ProductGrid.ReadOnly = True
        ' Keeps the TOTAL row in view after rebinding.
        ProductGrid.FirstDisplayedScrollingRowIndex = ProductGrid.RowCount - 1
    End Sub

    ''' <summary>
    ''' Rereads the amount on every text change, but rebuilds the summary only while shipping is
    ''' enabled.
    ''' </summary>
    Private Sub OnShippingChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ShippingAmountBox.TextChanged
        _shippingAmount = Val(ShippingAmountBox.Text)

        If ShippingCheckBox.Checked = True Then
            ApplyTaxMode()
        End If
    End Sub

    ''' <summary>
    ''' Removes the particular at SelectedRowIndex, which must be a valid row index, then
    ''' renumbers the rest and recalculates. Answering No to the confirmation leaves the table
    ''' untouched.
    ''' </summary>
    Private Sub RemoveParticular(ByVal sender As Object, ByVal e As EventArgs) Handles DeleteMenuItem.Click
        ' The confirmation appears only when ConfirmActions is set; otherwise the row is removed
        ' at once.
        If My.Forms.DashboardForm.ConfirmActions = True Then
            If MessageBox.Show("Are you sure to remove selected particular?" & Environment.NewLine & Environment.NewLine & "Note : You need to save this document to finalize this action.", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If

        ' SelectedRowIndex is taken as an index into GridItemsTable.Rows, the row to remove.
        GridItemsTable.Rows(SelectedRowIndex).Delete()

        Dim serialNo As Integer = 1
        Dim rowIndex As Integer = 0
        ' Renumbers Id from 1 in row order, so removing the second of three lines leaves Ids 1 and
        ' 2.
        For Each row As DataRow In GridItemsTable.Rows
            GridItemsTable.Rows(rowIndex)("Id") = serialNo
            serialNo = serialNo + 1
            rowIndex = rowIndex + 1
        Next

        rowIndex = 0

        ' Rebinding makes ItemsGrid show the changed table.
        ItemsGrid.DataSource = GridItemsTable
        ItemsGrid.ClearSelection()
        ' Recalculates the tax summary from the remaining lines.
        ApplyTaxMode()
        MessageBox.Show("Selected Particular Removed!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

End Class
