' Builds the invoice's summary table from the item rows and form inputs, then binds it to
' ItemsGrid as a read-only list. CalculateGstSummary totals tax per rate from each item's
' TotalPrice: CGST and SGST when _isSameState is True, otherwise IGST. It also taxes the shipping
' amount, then adds cess, shipping, TCS, discount, round-off and total rows.
' CalculateUntaxedSummary follows the same subtotal, discount, shipping and round-off path without
' any tax rows. Both routines reset and then rebuild the same shared fields (the tax totals,
' Discount, ShippingAmount, RoundOffAmount, GrandTotal and TaxRows), so each call recomputes
' everything from scratch.
Partial Public Class InvoiceForm
    Inherits System.Windows.Forms.Form

#If False Then
    ''' <summary>
    ''' Inside an #If False block this declaration is never compiled, so it adds no member to the
    ''' class.
    ''' </summary>
    Dim ShippingCessRate$
#End If

    ''' <summary>
    ''' Fills TaxRows with rows of Type, GSTPercent, a caption and an Amount formatted as "0.00".
    ''' Each tax rate has one row, and items sharing a rate add into that row's Amount.
    ''' </summary>
    Private Sub CalculateGstSummary()
        ' Assigning Nothing sets each numeric total to zero, so later += steps start fresh on
        ' every call.
        CgstTotal = Nothing
        IgstTotal = Nothing
        SgstTotal = Nothing
        CessAmount = Nothing
        Discount = Nothing
        TcsAmount = Nothing
        ShippingAmount = Nothing
        RoundOffAmount = Nothing
        TaxRows.Clear()
        Dim cgstRate$ = String.Empty
        Dim sgstRate$ = String.Empty
        Dim igstRate$ = String.Empty
        Dim cessRate$ = String.Empty
        ' rowIndex and isNewRate are shared by the item loop and the shipping block; isNewRate is
        ' set back to True after each merge check.
        Dim rowIndex% = 0
        Dim isNewRate As Boolean = True
        DiscountValue = Nothing
        ' DiscountValue ends up holding the plain sum of every item's TotalPrice, and that sum is
        ' shown as the Sub Total.
        For Each itemRow As DataRow In _itemsTable.Rows
            DiscountValue += CDec(itemRow("TotalPrice").ToString())
            If _isSameState = True Then
                cgstRate = itemRow("CGSTRate").ToString()
                sgstRate = itemRow("SGSTRate").ToString()
                cessRate = itemRow("CessRate").ToString()
                ' Val returns 0 for an empty or non-numeric rate, so items with no cess rate add
                ' nothing to CessAmount.
                If Val(cessRate) > 0 Then
                    Dim cessValue As Decimal = (CDec(itemRow("TotalPrice").ToString()) * CDec(cessRate)) / 100
                    CessAmount += cessValue
                End If
                ' Rates are matched as strings against GSTPercent.ToString(), so "9" and "9.00"
                ' would count as different rates.
                If TaxRows.Rows.Count > 0 Then
                    For Each taxRow As DataRow In TaxRows.Rows
                        ' One pass only detects whether an existing CGST or SGST row has this
                        ' item's rate; the next pass does the merging.
                        If cgstRate = taxRow("GSTPercent").ToString() And taxRow("Type").ToString() = "CGST" Then
                            isNewRate = False
                        End If
                        If sgstRate = taxRow("GSTPercent").ToString() And taxRow("Type").ToString() = "SGST" Then
                            isNewRate = False
                        End If
                    Next
                    If isNewRate = False Then
                        For Each taxRow As DataRow In TaxRows.Rows
                            If cgstRate = taxRow("GSTPercent").ToString() And taxRow("Type").ToString() = "CGST" Then
                                rowIndex = TaxRows.Rows.IndexOf(taxRow)
                                ' Amount was stored as formatted text and is converted back to
                                ' Decimal here before the new tax is added to it.
                                Dim oldAmount As Decimal = TaxRows.Rows(rowIndex)("Amount")
                                ' Example: TotalPrice 1000 at a CGST rate of 9 gives 1000 * 9 /
                                ' 100 = 90, which is added both to CgstTotal and to the row's
                                ' Amount.
                                Dim cgstValue As Decimal = (CDec(itemRow("TotalPrice").ToString()) * CDec(cgstRate)) / 100
                                CgstTotal += cgstValue
                                cgstValue = cgstValue + oldAmount
                                TaxRows.Rows(rowIndex)("Amount") = Format(cgstValue, "0.00")
                            End If
                            If sgstRate = taxRow("GSTPercent").ToString() And taxRow("Type").ToString() = "SGST" Then
                                rowIndex = TaxRows.Rows.IndexOf(taxRow)
                                Dim oldAmount As Decimal = TaxRows.Rows(rowIndex)("Amount")
                                Dim sgstValue As Decimal = (CDec(itemRow("TotalPrice").ToString()) * CDec(sgstRate)) / 100
                                SgstTotal += sgstValue
                                sgstValue = sgstValue + oldAmount
                                TaxRows.Rows(rowIndex)("Amount") = Format(sgstValue, "0.00")
                            End If
                        Next
                    Else
                        ' No CGST or SGST row matched this item's rates, so a new pair of rows is
                        ' added for them.
                        Dim cgstValue As Decimal = (CDec(itemRow("TotalPrice").ToString()) * CDec(cgstRate)) / 100
                        TaxRows.Rows.Add("CGST", cgstRate, "Add CGST (" & cgstRate & "%)", Format(cgstValue, "0.00"))
                        CgstTotal += cgstValue
                        Dim sgstValue As Decimal = (CDec(itemRow("TotalPrice").ToString()) * CDec(sgstRate)) / 100
                        TaxRows.Rows.Add("SGST", sgstRate, "Add SGST (" & sgstRate & "%)", Format(sgstValue, "0.00"))
                        SgstTotal += sgstValue
                    End If
                    ' Resets the flag so the next item starts with no assumed match.
                    isNewRate = True
                Else ' WHEN DET SUM EMPTY
                    ' The first item always creates rows, because there is nothing yet to merge
                    ' into.
                    Dim cgstValue As Decimal = (CDec(itemRow("TotalPrice").ToString()) * CDec(cgstRate)) / 100
                    TaxRows.Rows.Add("CGST", cgstRate, "Add CGST (" & cgstRate & "%)", Format(cgstValue, "0.00"))
                    CgstTotal += cgstValue
                    Dim sgstValue As Decimal = (CDec(itemRow("TotalPrice").ToString()) * CDec(sgstRate)) / 100
                    TaxRows.Rows.Add("SGST", sgstRate, "Add SGST (" & sgstRate & "%)", Format(sgstValue, "0.00"))
                    SgstTotal += sgstValue
                End If
            Else ' IF STATE NAME ARE OTHER STATES
                ' The inter-state branch handles IGST the same way: it detects a matching row
                ' first, then merges or appends.
                igstRate = itemRow("IGSTRate").ToString()
                cessRate = itemRow("CessRate").ToString()
                If Val(cessRate) > 0 Then
                    Dim cessValue As Decimal = (CDec(itemRow("TotalPrice").ToString()) * CDec(cessRate)) / 100
                    CessAmount += cessValue
                End If
                If TaxRows.Rows.Count > 0 Then
                    For Each taxRow As DataRow In TaxRows.Rows
                        If igstRate = taxRow("GSTPercent").ToString() And taxRow("Type").ToString() = "IGST" Then
                            isNewRate = False
                        End If
                    Next
                    If isNewRate = False Then
                        For Each taxRow As DataRow In TaxRows.Rows
                            If igstRate = taxRow("GSTPercent").ToString() And taxRow("Type").ToString() = "IGST" Then
                                rowIndex = TaxRows.Rows.IndexOf(taxRow)
                                Dim oldAmount As Decimal = TaxRows.Rows(rowIndex)("Amount")
                                Dim igstValue As Decimal = (CDec(itemRow("TotalPrice").ToString()) * CDec(igstRate)) / 100
                                IgstTotal += igstValue
                                igstValue = igstValue + oldAmount
                                TaxRows.Rows(rowIndex)("Amount") = Format(igstValue, "0.00")
                            End If
                        Next
                    Else
                        Dim igstValue As Decimal = (CDec(itemRow("TotalPrice").ToString()) * CDec(igstRate)) / 100
                        TaxRows.Rows.Add("IGST", igstRate, "Add IGST (" & igstRate & "%)", Format(igstValue, "0.00"))
                        IgstTotal += igstValue
                    End If
                    isNewRate = True
                Else
                    Dim igstValue As Decimal = (CDec(itemRow("TotalPrice").ToString()) * CDec(igstRate)) / 100
                    TaxRows.Rows.Add("IGST", igstRate, "Add IGST (" & igstRate & "%)", Format(igstValue, "0.00"))
                    IgstTotal += igstValue
                End If
            End If
        Next
        ' The shipping charge is taken from the text box through Val, so blank or non-numeric
        ' input leaves ShippingAmount at zero.
        If Val(ShippingAmountBox.Text) > 0 Then ShippingAmount = Val(ShippingAmountBox.Text)
        If Val(ShippingAmountBox.Text) > 0 AndAlso Val(ShippingTaxBox.Text) > 0 Then
            If _isSameState = True Then
                ' The shipping tax percent is split evenly between CGST and SGST. For example, 18
                ' becomes 9 and 9, stored as strings so they can match item rates.
                cgstRate = Math.Round(Val(ShippingTaxBox.Text) / 2, 2)
                sgstRate = Math.Round(Val(ShippingTaxBox.Text) / 2, 2)
                ' Shipping cess uses ShippingCessRate rather than any item rate.
                cessRate = ShippingCessRate
                If Val(cessRate) > 0 Then
                    Dim cessValue As Decimal = (ShippingAmount * CDec(cessRate)) / 100
                    CessAmount += cessValue
                End If
                ' Shipping tax is merged into existing rate rows exactly like an item, so an item
                ' at 9% CGST and shipping at 9% share one row.
                If TaxRows.Rows.Count > 0 Then
                    For Each taxRow As DataRow In TaxRows.Rows
                        If cgstRate = taxRow("GSTPercent").ToString() And taxRow("Type").ToString() = "CGST" Then
                            isNewRate = False
                        End If
                        If sgstRate = taxRow("GSTPercent").ToString() And taxRow("Type").ToString() = "SGST" Then
                            isNewRate = False
                        End If
                    Next
                    If isNewRate = False Then
                        For Each taxRow As DataRow In TaxRows.Rows
                            If cgstRate = taxRow("GSTPercent").ToString() And taxRow("Type").ToString() = "CGST" Then
                                rowIndex = TaxRows.Rows.IndexOf(taxRow)
                                Dim oldAmount As Decimal = TaxRows.Rows(rowIndex)("Amount")
                                Dim cgstValue As Decimal = (ShippingAmount * CDec(cgstRate)) / 100
                                CgstTotal += cgstValue
                                cgstValue = cgstValue + oldAmount
                                TaxRows.Rows(rowIndex)("Amount") = Format(cgstValue, "0.00")
                            End If
                            If sgstRate = taxRow("GSTPercent").ToString() And taxRow("Type").ToString() = "SGST" Then
                                rowIndex = TaxRows.Rows.IndexOf(taxRow)
                                Dim oldAmount As Decimal = TaxRows.Rows(rowIndex)("Amount")
                                Dim sgstValue As Decimal = (ShippingAmount * CDec(sgstRate)) / 100
                                SgstTotal += sgstValue
                                sgstValue = sgstValue + oldAmount
                                TaxRows.Rows(rowIndex)("Amount") = Format(sgstValue, "0.00")
                            End If
                        Next
                    Else
                        Dim cgstValue As Decimal = (ShippingAmount * CDec(cgstRate)) / 100
                        TaxRows.Rows.Add("CGST", cgstRate, "Add CGST (" & cgstRate & "%)", Format(cgstValue, "0.00"))
                        CgstTotal += cgstValue
                        Dim sgstValue As Decimal = (ShippingAmount * CDec(sgstRate)) / 100
                        TaxRows.Rows.Add("SGST", sgstRate, "Add SGST (" & sgstRate & "%)", Format(sgstValue, "0.00"))
                        SgstTotal += sgstValue
                    End If
                    isNewRate = True
                Else ' WHEN DET SUM EMPTY
                    Dim cgstValue As Decimal = (ShippingAmount * CDec(cgstRate)) / 100
                    TaxRows.Rows.Add("CGST", cgstRate, "Add CGST (" & cgstRate & "%)", Format(cgstValue, "0.00"))
                    CgstTotal += cgstValue
                    Dim sgstValue As Decimal = (ShippingAmount * CDec(sgstRate)) / 100
                    TaxRows.Rows.Add("SGST", sgstRate, "Add SGST (" & sgstRate & "%)", Format(sgstValue, "0.00"))
                    SgstTotal += sgstValue
                End If
            Else
                ' For IGST the full shipping tax percent is used, with no split.
                igstRate = Val(ShippingTaxBox.Text)
                cessRate = ShippingCessRate
                If Val(cessRate) > 0 Then
                    Dim cessValue As Decimal = (ShippingAmount * CDec(cessRate)) / 100
                    CessAmount += cessValue
                End If
                If TaxRows.Rows.Count > 0 Then
                    For Each taxRow As DataRow In TaxRows.Rows
                        If igstRate = taxRow("GSTPercent").ToString() And taxRow("Type").ToString() = "IGST" Then
                            isNewRate = False
                        End If
                    Next
                    If isNewRate = False Then
                        For Each taxRow As DataRow In TaxRows.Rows
                            If igstRate = taxRow("GSTPercent").ToString() And taxRow("Type").ToString() = "IGST" Then
                                rowIndex = TaxRows.Rows.IndexOf(taxRow)
                                Dim oldAmount As Decimal = TaxRows.Rows(rowIndex)("Amount")
                                Dim igstValue As Decimal = (ShippingAmount * CDec(igstRate)) / 100
                                IgstTotal += igstValue
                                igstValue = igstValue + oldAmount
                                TaxRows.Rows(rowIndex)("Amount") = Format(igstValue, "0.00")
                            End If
                        Next
                    Else
                        Dim igstValue As Decimal = (ShippingAmount * CDec(igstRate)) / 100
                        TaxRows.Rows.Add("IGST", igstRate, "Add IGST (" & igstRate & "%)", Format(igstValue, "0.00"))
                        IgstTotal += igstValue
                    End If
                    isNewRate = True
                Else
                    Dim igstValue As Decimal = (ShippingAmount * CDec(igstRate)) / 100
                    TaxRows.Rows.Add("IGST", igstRate, "Add IGST (" & igstRate & "%)", Format(igstValue, "0.00"))
                    IgstTotal += igstValue
                End If
            End If
        End If
        ' Sorting runs before any non-tax rows are added, so only the tax rows are ordered by
        ' GSTPercent.
        TaxRows.DefaultView.Sort = "GSTPercent ASC"
        ' ToTable returns a new sorted table, and TaxRows is replaced by it; every row added after
        ' this goes into the new table.
        TaxRows = TaxRows.DefaultView.ToTable
        ' All cess amounts are collected into a single row with an empty GSTPercent.
        If CessAmount > 0 Then
            TaxRows.Rows.Add("CESS", "", "Add Cess", Format(CessAmount, "0.00"))
        End If
        ' Shipping is shown as its own row, and its amount is added to the total further below.
        If Val(ShippingAmountBox.Text) > 0 AndAlso ShippingAmount > 0 Then TaxRows.Rows.Add("SHIPPING", "", "Shipping (+)", Format(ShippingAmount, "0.00"))
        If Defaults.ShowTax Then
            If TcsCombo.SelectedIndex > 0 Then
                ' The TCS rate is looked up from the combo's selected value; index 0 means no TCS
                ' entry is selected.
                Dim tcsRate As Decimal = Val(BillingData.GetTcsRate(TcsCombo.SelectedValue))
                Dim tcsValue As Decimal = Nothing
                ' TCS is charged on the subtotal plus every tax total, each rounded to 2 places.
                ' Example: 10000 + 900 + 900 = 11800 at 0.1% gives 11.8.
                If tcsRate > 0 Then tcsValue = (Val(DiscountValue + Decimal.Round(CgstTotal, 2) + Decimal.Round(SgstTotal, 2) + Decimal.Round(IgstTotal, 2) + Decimal.Round(CessAmount, 2)) * tcsRate) / 100 Else tcsValue = Nothing
                ' The "N0" format rounds TCS to a whole number, so 11.8 is stored and shown as 12.
                TcsAmount = Format(tcsValue, "N0")
                TaxRows.Rows.Add("TCS", "", TcsCombo.SelectedValue & " (+)", Format(tcsValue, "N0"))
            End If
        End If
        ' The pre-discount total is the subtotal plus the rounded taxes, cess and TCS. Shipping is
        ' left out here so that a percentage discount does not apply to it.
        Dim totalAmount As Decimal = DiscountValue + Decimal.Round(CgstTotal, 2) + Decimal.Round(SgstTotal, 2) + Decimal.Round(IgstTotal, 2) + Decimal.Round(CessAmount, 2) + Decimal.Round(TcsAmount, 2)
        ' A percentage discount applies to the taxed total. Example: 10% of 11800 gives a Discount
        ' of 1180.
        If Val(AllDiscountBox.Text) > 0 Then Discount = (totalAmount * (Val(AllDiscountBox.Text)) / 100)
        ' This check runs second, so a fixed discount amount overrides any percentage discount.
        If Val(AllDiscountAmountBox.Text) > 0 Then Discount = Val(AllDiscountAmountBox.Text)
        totalAmount = totalAmount - Discount
        ' Shipping is added after the discount is taken off, so it is never discounted.
        totalAmount = totalAmount + ShippingAmount
        totalAmount = Decimal.Round(totalAmount, 2)
        If My.Forms.DashboardForm.RoundOffTotalBillAmount = True Then
            ' Decimal.Round with no mode uses round-half-to-even, so 100.50 becomes 100 and 101.50
            ' becomes 102.
            Dim roundedTotal As Long = Decimal.Round(totalAmount, 0)
            ' A total that is already whole gets no round-off row.
            If roundedTotal = totalAmount Then
                GrandTotal = totalAmount
            Else
                If roundedTotal < totalAmount Then
                    ' Example: 11800.40 rounds down to 11800, which shows "Round Off (-)" of 0.40
                    ' and stores RoundOffAmount as -0.40.
                    Dim roundOff = totalAmount - roundedTotal
                    TaxRows.Rows.Add("ROUND OFF", "", "Round Off (-)", Format(roundOff, "0.00"))
                    RoundOffAmount = (totalAmount - roundedTotal) * -1
                End If
                ' Example: 11800.60 rounds up to 11801, which shows "Round Off (+)" of 0.40 and
                ' stores RoundOffAmount as 0.40.
                If roundedTotal > totalAmount Then
                    Dim roundOff = roundedTotal - totalAmount
                    TaxRows.Rows.Add("ROUND OFF", "", "Round Off (+)", Format(roundOff, "0.00"))
                    RoundOffAmount = roundedTotal - totalAmount
                End If
                GrandTotal = roundedTotal
            End If
        Else
            GrandTotal = totalAmount
        End If
        ' The subtotal row is built last but inserted at index 0, so it appears above the tax
        ' rows.
        Dim subtotalRow As DataRow = TaxRows.NewRow
        subtotalRow(0) = "SUBTOTAL"
        subtotalRow(1) = ""
        subtotalRow(2) = "Sub Total"
        subtotalRow(3) = Format(DiscountValue, "0.00")
        TaxRows.Rows.InsertAt(subtotalRow, 0)
        ' The discount row and then TOTAL come after any round-off row, so TOTAL is always the
        ' final row.
        If Discount > 0 Then TaxRows.Rows.Add("DISCOUNT", "", "Discount (-)", Format(Discount, "0.00"))
        TaxRows.Rows.Add("TOTAL", "", "TOTAL AMOUNT", Format(GrandTotal, "0.00"))
        ItemsGrid.AutoGenerateColumns = False
        ' Values in the grid's second column are formatted with Indian (en-IN) culture
        ' conventions.
        ItemsGrid.Columns(1).DefaultCellStyle.FormatProvider = Globalization.CultureInfo.GetCultureInfo("en-IN")
        ItemsGrid.DataSource = TaxRows
        ItemsGrid.ClearSelection()
        ItemsGrid.ReadOnly = True
        ' The table always holds at least the SUBTOTAL and TOTAL rows, so scrolling to the last
        ' row brings TOTAL into view.
        ItemsGrid.FirstDisplayedScrollingRowIndex = ItemsGrid.RowCount - 1
    End Sub

    ''' <summary>
    ''' Runs the same subtotal, shipping, discount and round-off steps as CalculateGstSummary, but
    ''' adds no tax, cess or TCS rows.
    ''' </summary>
    Private Sub CalculateUntaxedSummary()
        CgstTotal = Nothing
        IgstTotal = Nothing
        SgstTotal = Nothing
        CessAmount = Nothing
        Discount = Nothing
        ShippingAmount = Nothing
        RoundOffAmount = Nothing
        ' TcsAmount is not reset here and is not used anywhere in this routine.
        TaxRows.Clear()
        DiscountValue = Nothing
        For Each itemRow As DataRow In _itemsTable.Rows
            DiscountValue += CDec(itemRow("TotalPrice").ToString())
        Next
        ' With no tax rows, the SHIPPING row is the first row until SUBTOTAL is inserted above it.
        If Val(ShippingAmountBox.Text) > 0 Then
            ShippingAmount = Val(ShippingAmountBox.Text)
            If ShippingAmount > 0 Then TaxRows.Rows.Add("SHIPPING", "", "Shipping (+)", Format(ShippingAmount, "0.00"))
        End If
        ' The tax totals were just set to zero, so this total equals DiscountValue.
        Dim totalAmount As Decimal = DiscountValue + CgstTotal + SgstTotal + IgstTotal
        ' The percentage discount is taken from the item subtotal. Example: 10% of 5000 gives 500.
        If Val(AllDiscountBox.Text) > 0 Then Discount = (DiscountValue * (Val(AllDiscountBox.Text)) / 100)
        ' As in the taxed routine, a fixed discount amount replaces the percentage discount.
        If Val(AllDiscountAmountBox.Text) > 0 Then Discount = Val(AllDiscountAmountBox.Text)
        totalAmount = totalAmount - Discount
        totalAmount = totalAmount + ShippingAmount
        totalAmount = Decimal.Round(totalAmount, 2)
        ' Round-off follows the same rules and rows as the taxed routine, including
        ' round-half-to-even.
        If My.Forms.DashboardForm.RoundOffTotalBillAmount = True Then
            Dim roundedTotal As Long = Decimal.Round(totalAmount, 0)
            If roundedTotal = totalAmount Then
                GrandTotal = totalAmount
            Else
                If roundedTotal < totalAmount Then
                    Dim roundOff = totalAmount - roundedTotal
                    TaxRows.Rows.Add("ROUND OFF", "", "Round Off (-)", Format(roundOff, "0.00"))
                    RoundOffAmount = (totalAmount - roundedTotal) * -1
                End If
                If roundedTotal > totalAmount Then
                    Dim roundOff = roundedTotal - totalAmount
                    TaxRows.Rows.Add("ROUND OFF", "", "Round Off (+)", Format(roundOff, "0.00"))
                    RoundOffAmount = roundedTotal - totalAmount
                End If
                GrandTotal = roundedTotal
            End If
        Else
            GrandTotal = totalAmount
        End If
        ' SUBTOTAL is inserted at index 0, above the shipping and round-off rows.
        Dim subtotalRow As DataRow = TaxRows.NewRow
        subtotalRow(0) = "SUBTOTAL"
        subtotalRow(1) = ""
        subtotalRow(2) = "Sub Total"
        subtotalRow(3) = Format(DiscountValue, "0.00")
        TaxRows.Rows.InsertAt(subtotalRow, 0)
        If Discount > 0 Then TaxRows.Rows.Add("DISCOUNT", "", "Discount (-)", Format(Discount, "0.00"))
        TaxRows.Rows.Add("TOTAL", "", "TOTAL AMOUNT", Format(GrandTotal, "0.00"))
        ItemsGrid.AutoGenerateColumns = False
        ItemsGrid.Columns(1).DefaultCellStyle.FormatProvider = Globalization.CultureInfo.GetCultureInfo("en-IN")
        ItemsGrid.DataSource = TaxRows
        ItemsGrid.ClearSelection()
        ItemsGrid.ReadOnly = True
        ' TOTAL is the last row added, so scrolling to the end shows it.
        ItemsGrid.FirstDisplayedScrollingRowIndex = ItemsGrid.RowCount - 1
    End Sub
End Class
