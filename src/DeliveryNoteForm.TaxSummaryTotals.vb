' Builds the bill summary shown in SecondGrid for a delivery note. It totals the item rows in
' _itemsTable, groups their GST into one TaxTable row per tax type and rate, and then appends
' cess, shipping, round-off, discount and total rows. RecalculateGstTotals and
' RecalculateTotalsWithoutGst each reset the shared totals (ItemsTotal, the tax totals,
' DiscountAmount, RoundOffAmount, ShippingCharge and GrandTotal), rebuild TaxTable from scratch
' and rebind the grid, so either can be called again after any edit. BoldSummaryRows then reads
' TaxTable while the grid paints, which relies on the grid rows keeping the same order as
' TaxTable's DefaultView.
Imports System.Globalization

Partial Public Class DeliveryNoteForm
    Inherits Form

    ''' <summary>
    ''' Discount taken off the bill by the last recalculation. It is zero when neither discount box
    ''' holds a positive value.
    ''' </summary>
    Dim DiscountAmount As Decimal
    ''' <summary>
    ''' Signed round-off from the last recalculation. It is negative when the total was rounded
    ''' down, positive when rounded up, and zero when no rounding was needed or rounding is switched
    ''' off.
    ''' </summary>
    Dim RoundOffAmount As Decimal
    ''' <summary>
    ''' One shared font serves every form instance, so the CellFormatting handler, which fires for
    ''' each painted cell, never creates a font.
    ''' </summary>
    Private Shared ReadOnly SummaryBoldFont As Font = New Font("Segoe UI", 9, FontStyle.Bold)

    ''' <summary>
    ''' Rebuilds TaxTable with one CGST and one SGST row per rate for intra-state bills, or one IGST
    ''' row per rate otherwise. Each tax amount is TotalPrice × rate / 100; for example, 1000 at 9%
    ''' gives 90. Shipping tax is folded into the same rows, and then the summary rows are added and
    ''' the grid is rebound.
    ''' </summary>
    Private Sub RecalculateGstTotals()
        CgstTotal = 0
        IgstTotal = 0
        SgstTotal = 0
        CessTotal = 0
        DiscountAmount = 0
        RoundOffAmount = 0
        ShippingCharge = 0
        TaxTable.Clear()
        Dim cgstRate As String = String.Empty
        Dim sgstRate As String = String.Empty
        Dim igstRate As String = String.Empty
        Dim cessRate As String = String.Empty
        Dim rowIndex As Integer = 0
        ' isNewRate is declared once, outside the item loop. Each branch that can clear it sets it
        ' back to True, so a later item that has a new rate is not merged into an older row.
        Dim isNewRate As Boolean = True
        ItemsTotal = 0
        For Each itemRow As DataRow In _itemsTable.Rows
            ' TotalPrice is read as text and converted with CDec, so a blank or non-numeric cell
            ' throws here.
            ItemsTotal += CDec(itemRow("TotalPrice").ToString())
            If IsIntraState Then
                cgstRate = itemRow("CGSTRate").ToString()
                sgstRate = itemRow("SGSTRate").ToString()
                cessRate = itemRow("CessRate").ToString()
                ' Val gives 0 for blank text, so CDec below only sees a rate that parsed as
                ' positive. Cess is only summed here; it gets a single CESS row later. For
                ' example, 1000 at 12% adds 120.
                If Val(cessRate) > 0 Then
                    Dim cessAmount As Decimal = (CDec(itemRow("TotalPrice").ToString()) * CDec(cessRate)) / 100
                    CessTotal += cessAmount
                End If
                ' The first item always creates fresh rows, and later items search the existing
                ' rows for their rate.
                If TaxTable.Rows.Count > 0 Then
                    For Each taxRow As DataRow In TaxTable.Rows
                        ' Rates are matched as text against GSTPercent, so "9" and "9.00" count as
                        ' different rates and get separate rows.
                        If cgstRate = taxRow("GSTPercent").ToString() And taxRow("Type").ToString() = "CGST" Then
                            isNewRate = False
                        End If
                        If sgstRate = taxRow("GSTPercent").ToString() And taxRow("Type").ToString() = "SGST" Then
                            isNewRate = False
                        End If
                    Next
                    ' A second pass adds this item's tax to each matching CGST or SGST row.
                    If isNewRate = False Then
                        For Each taxRow As DataRow In TaxTable.Rows
                            If cgstRate = taxRow("GSTPercent").ToString() And taxRow("Type").ToString() = "CGST" Then
                                rowIndex = TaxTable.Rows.IndexOf(taxRow)
                                ' The stored Amount is the "0.00" text written earlier, so the row
                                ' total is rounded at every addition while CgstTotal keeps full
                                ' precision. For example, two items of 100.05 at 9% give 9.0045
                                ' each; the row shows 18.00, while CgstTotal holds 18.009.
                                Dim existingAmount As Decimal = CDec(TaxTable.Rows(rowIndex)("Amount"))
                                Dim taxAmount As Decimal = (CDec(itemRow("TotalPrice").ToString()) * CDec(cgstRate)) / 100
                                CgstTotal += taxAmount
                                taxAmount = taxAmount + existingAmount
                                TaxTable.Rows(rowIndex)("Amount") = Format(taxAmount, "0.00")
                            End If
                            If sgstRate = taxRow("GSTPercent").ToString() And taxRow("Type").ToString() = "SGST" Then
                                rowIndex = TaxTable.Rows.IndexOf(taxRow)
                                Dim existingAmount As Decimal = CDec(TaxTable.Rows(rowIndex)("Amount"))
                                Dim taxAmount As Decimal = (CDec(itemRow("TotalPrice").ToString()) * CDec(sgstRate)) / 100
                                SgstTotal += taxAmount
                                taxAmount = taxAmount + existingAmount
                                TaxTable.Rows(rowIndex)("Amount") = Format(taxAmount, "0.00")
                            End If
                        Next
                    Else
                        Dim taxAmount As Decimal = (CDec(itemRow("TotalPrice").ToString()) * CDec(cgstRate)) / 100
                        TaxTable.Rows.Add("CGST", cgstRate, "Add CGST (" & cgstRate & "%)", Format(taxAmount, "0.00"))
                        CgstTotal += taxAmount
                        Dim sgstAmount As Decimal = (CDec(itemRow("TotalPrice").ToString()) * CDec(sgstRate)) / 100
                        TaxTable.Rows.Add("SGST", sgstRate, "Add SGST (" & sgstRate & "%)", Format(sgstAmount, "0.00"))
                        SgstTotal += sgstAmount
                    End If
                    ' Restore the default before the next item.
                    isNewRate = True
                Else
                    Dim taxAmount As Decimal = (CDec(itemRow("TotalPrice").ToString()) * CDec(cgstRate)) / 100
                    TaxTable.Rows.Add("CGST", cgstRate, "Add CGST (" & cgstRate & "%)", Format(taxAmount, "0.00"))
                    CgstTotal += taxAmount
                    Dim sgstAmount As Decimal = (CDec(itemRow("TotalPrice").ToString()) * CDec(sgstRate)) / 100
                    TaxTable.Rows.Add("SGST", sgstRate, "Add SGST (" & sgstRate & "%)", Format(sgstAmount, "0.00"))
                    SgstTotal += sgstAmount
                End If
            Else
                ' Inter-state path: one IGST row per rate, built with the same search-then-add
                ' steps as above.
                igstRate = itemRow("IGSTRate").ToString()
                cessRate = itemRow("CessRate").ToString()
                If Val(cessRate) > 0 Then
                    Dim cessAmount As Decimal = (CDec(itemRow("TotalPrice").ToString()) * CDec(cessRate)) / 100
                    CessTotal += cessAmount
                End If
                If TaxTable.Rows.Count > 0 Then
                    For Each taxRow As DataRow In TaxTable.Rows
                        If igstRate = taxRow("GSTPercent").ToString() And taxRow("Type").ToString() = "IGST" Then
                            isNewRate = False
                        End If
                    Next
                    If isNewRate = False Then
                        For Each taxRow As DataRow In TaxTable.Rows
                            If igstRate = taxRow("GSTPercent").ToString() And taxRow("Type").ToString() = "IGST" Then
                                rowIndex = TaxTable.Rows.IndexOf(taxRow)
                                Dim existingAmount As Decimal = CDec(TaxTable.Rows(rowIndex)("Amount"))
                                Dim taxAmount As Decimal = (CDec(itemRow("TotalPrice").ToString()) * CDec(igstRate)) / 100
                                IgstTotal += taxAmount
                                taxAmount = taxAmount + existingAmount
                                TaxTable.Rows(rowIndex)("Amount") = Format(taxAmount, "0.00")
                            End If
                        Next
                    Else
                        Dim taxAmount As Decimal = (CDec(itemRow("TotalPrice").ToString()) * CDec(igstRate)) / 100
                        TaxTable.Rows.Add("IGST", igstRate, "Add IGST (" & igstRate & "%)", Format(taxAmount, "0.00"))
                        IgstTotal += taxAmount
                    End If
                    isNewRate = True
                Else
                    Dim taxAmount As Decimal = (CDec(itemRow("TotalPrice").ToString()) * CDec(igstRate)) / 100
                    TaxTable.Rows.Add("IGST", igstRate, "Add IGST (" & igstRate & "%)", Format(taxAmount, "0.00"))
                    IgstTotal += taxAmount
                End If
            End If
        Next
        ' Shipping is only counted when the box is ticked. Its tax goes into the same rate rows as
        ' the items.
        If Me.ShippingCheckBox.Checked Then
            ' Val reads the leading number and ignores the rest, so blank text gives a shipping
            ' charge of 0.
            ShippingCharge = CDec(Val(Me.ShippingAmountTextBox.Text))
            If Val(Me.ShippingTaxComboBox.Text) > 0 Then
                If IsIntraState Then
                    ' The combined shipping rate is split in half between CGST and SGST; for
                    ' example, 18 gives 9 each and 5 gives 2.5 each. The Double is stored as text,
                    ' so it only merges with an item row whose rate text matches exactly.
                    cgstRate = Math.Round(Val(Me.ShippingTaxComboBox.Text) / 2, 2)
                    sgstRate = Math.Round(Val(Me.ShippingTaxComboBox.Text) / 2, 2)
                    ' Shipping cess comes from _shippingCessRate, not from any item row.
                    cessRate = _shippingCessRate
                    If Val(cessRate) > 0 Then
                        Dim cessAmount As Decimal = (ShippingCharge * CDec(cessRate)) / 100
                        CessTotal += cessAmount
                    End If
                    If TaxTable.Rows.Count > 0 Then
                        For Each taxRow As DataRow In TaxTable.Rows
                            If cgstRate = taxRow("GSTPercent").ToString() And taxRow("Type").ToString() = "CGST" Then
                                isNewRate = False
                            End If
                            If sgstRate = taxRow("GSTPercent").ToString() And taxRow("Type").ToString() = "SGST" Then
                                isNewRate = False
                            End If
                        Next
                        If isNewRate = False Then
                            For Each taxRow As DataRow In TaxTable.Rows
                                If cgstRate = taxRow("GSTPercent").ToString() And taxRow("Type").ToString() = "CGST" Then
                                    rowIndex = TaxTable.Rows.IndexOf(taxRow)
                                    Dim existingAmount As Decimal = CDec(TaxTable.Rows(rowIndex)("Amount"))
                                    Dim taxAmount As Decimal = (ShippingCharge * CDec(cgstRate)) / 100
                                    CgstTotal += taxAmount
                                    taxAmount = taxAmount + existingAmount
                                    TaxTable.Rows(rowIndex)("Amount") = Format(taxAmount, "0.00")
                                End If
                                If sgstRate = taxRow("GSTPercent").ToString() And taxRow("Type").ToString() = "SGST" Then
                                    rowIndex = TaxTable.Rows.IndexOf(taxRow)
                                    Dim existingAmount As Decimal = CDec(TaxTable.Rows(rowIndex)("Amount"))
                                    Dim taxAmount As Decimal = (ShippingCharge * CDec(sgstRate)) / 100
                                    SgstTotal += taxAmount
                                    taxAmount = taxAmount + existingAmount
                                    TaxTable.Rows(rowIndex)("Amount") = Format(taxAmount, "0.00")
                                End If
                            Next
                        Else
                            Dim taxAmount As Decimal = (ShippingCharge * CDec(cgstRate)) / 100
                            TaxTable.Rows.Add("CGST", cgstRate, "Add CGST (" & cgstRate & "%)", Format(taxAmount, "0.00"))
                            CgstTotal += taxAmount
                            Dim sgstAmount As Decimal = (ShippingCharge * CDec(sgstRate)) / 100
                            TaxTable.Rows.Add("SGST", sgstRate, "Add SGST (" & sgstRate & "%)", Format(sgstAmount, "0.00"))
                            SgstTotal += sgstAmount
                        End If
                        isNewRate = True
                    Else
                        Dim taxAmount As Decimal = (ShippingCharge * CDec(cgstRate)) / 100
                        TaxTable.Rows.Add("CGST", cgstRate, "Add CGST (" & cgstRate & "%)", Format(taxAmount, "0.00"))
                        CgstTotal += taxAmount
                        Dim sgstAmount As Decimal = (ShippingCharge * CDec(sgstRate)) / 100
                        TaxTable.Rows.Add("SGST", sgstRate, "Add SGST (" & sgstRate & "%)", Format(sgstAmount, "0.00"))
                        SgstTotal += sgstAmount
                    End If
                Else
                    ' The full shipping rate goes to IGST, again stored as text for the match
                    ' below.
                    igstRate = Val(Me.ShippingTaxComboBox.Text)
                    cessRate = _shippingCessRate
                    If Val(cessRate) > 0 Then
                        Dim cessAmount As Decimal = (ShippingCharge * CDec(cessRate)) / 100
                        CessTotal += cessAmount
                    End If
                    If TaxTable.Rows.Count > 0 Then
                        For Each taxRow As DataRow In TaxTable.Rows
                            If igstRate = taxRow("GSTPercent").ToString() And taxRow("Type").ToString() = "IGST" Then
                                isNewRate = False
                            End If
                        Next
                        If isNewRate = False Then
                            For Each taxRow As DataRow In TaxTable.Rows
                                If igstRate = taxRow("GSTPercent").ToString() And taxRow("Type").ToString() = "IGST" Then
                                    rowIndex = TaxTable.Rows.IndexOf(taxRow)
                                    Dim existingAmount As Decimal = CDec(TaxTable.Rows(rowIndex)("Amount"))
                                    Dim taxAmount As Decimal = (ShippingCharge * CDec(igstRate)) / 100
                                    IgstTotal += taxAmount
                                    taxAmount = taxAmount + existingAmount
                                    TaxTable.Rows(rowIndex)("Amount") = Format(taxAmount, "0.00")
                                End If
                            Next
                        Else
                            Dim taxAmount As Decimal = (ShippingCharge * CDec(igstRate)) / 100
                            TaxTable.Rows.Add("IGST", igstRate, "Add IGST (" & igstRate & "%)", Format(taxAmount, "0.00"))
                            IgstTotal += taxAmount
                        End If
                        isNewRate = True
                    Else
                        Dim taxAmount As Decimal = (ShippingCharge * CDec(igstRate)) / 100
                        TaxTable.Rows.Add("IGST", igstRate, "Add IGST (" & igstRate & "%)", Format(taxAmount, "0.00"))
                        IgstTotal += taxAmount
                    End If
                End If
            End If
        End If
        ' Sorting and then ToTable replace TaxTable with a sorted copy. At this point it holds
        ' only tax-rate rows, so every row added later stays below them in the order it was added.
        TaxTable.DefaultView.Sort = "GSTPercent ASC"
        TaxTable = TaxTable.DefaultView.ToTable()
        If CessTotal > 0 Then
            TaxTable.Rows.Add("CESS", "", "Add Cess", Format(CessTotal, "0.00"))
        End If
        If Me.ShippingCheckBox.Checked AndAlso ShippingCharge > 0 Then
            TaxTable.Rows.Add("SHIPPING", "", "Shipping (+)", Format(ShippingCharge, "0.00"))
        End If
        ' Each tax total is rounded to two places once here, separately from the per-row rounding
        ' shown in TaxTable.
        Dim netAmount As Decimal = ItemsTotal + Math.Round(CgstTotal, 2) + Math.Round(SgstTotal, 2) + Math.Round(IgstTotal, 2) + Math.Round(CessTotal, 2)
        ' The percentage discount applies to the tax-inclusive amount; for example, a net of 1180
        ' at 10% gives 118.
        If Val(Me.DiscountAllTextBox.Text) > 0 Then
            DiscountAmount = (netAmount * Val(Me.DiscountAllTextBox.Text)) / 100
        End If
        ' A positive fixed amount replaces any percentage discount worked out above.
        If Val(Me.DiscountAllAmountTextBox.Text) > 0 Then
            DiscountAmount = CDec(Val(Me.DiscountAllAmountTextBox.Text))
        End If
        netAmount = netAmount - DiscountAmount
        ' Shipping is added after the discount, so it is never discounted.
        netAmount = netAmount + ShippingCharge
        netAmount = Math.Round(netAmount, 2)
        If My.Forms.DashboardForm.RoundOffTotalBillAmount Then
            ' Math.Round on a Decimal rounds halves to even, so 1234.50 becomes 1234 and 1235.50
            ' becomes 1236.
            Dim roundedAmount As Int64 = Math.Round(netAmount, 0)
            If CDec(roundedAmount) = netAmount Then
                GrandTotal = netAmount
            ElseIf CDec(roundedAmount) < netAmount Then
                ' For example, 1234.40 rounds to 1234: the row shows 0.40, RoundOffAmount is -0.40
                ' and GrandTotal is 1234.
                TaxTable.Rows.Add("ROUND OFF", "", "Round Off (-)", Format(netAmount - CDec(roundedAmount), "0.00"))
                RoundOffAmount = (netAmount - roundedAmount) * -1
                GrandTotal = roundedAmount
            ElseIf CDec(roundedAmount) > netAmount Then
                ' For example, 1234.60 rounds to 1235: the row shows 0.40, RoundOffAmount is 0.40
                ' and GrandTotal is 1235.
                TaxTable.Rows.Add("ROUND OFF", "", "Round Off (+)", Format(roundedAmount - netAmount, "0.00"))
                RoundOffAmount = roundedAmount - netAmount
                GrandTotal = roundedAmount
            End If
        Else
            GrandTotal = netAmount
        End If
        ' The subtotal is inserted at index 0 last, so the final order is subtotal, tax rates,
        ' cess, shipping, round off, discount, total.
        Dim subtotalRow As DataRow = TaxTable.NewRow()
        subtotalRow(0) = "SUBTOTAL"
        subtotalRow(1) = ""
        subtotalRow(2) = "Sub Total"
        subtotalRow(3) = Format(ItemsTotal, "0.00")
        TaxTable.Rows.InsertAt(subtotalRow, 0)
        If DiscountAmount > 0 Then
            TaxTable.Rows.Add("DISCOUNT", "", "Discount (-)", Format(DiscountAmount, "0.00"))
        End If
        TaxTable.Rows.Add("TOTAL", "", "TOTAL AMOUNT", Format(GrandTotal, "0.00"))
        ' The grid keeps its designer columns, and column 1 is formatted with the en-IN culture.
        Me.SecondGrid.AutoGenerateColumns = False
        Me.SecondGrid.Columns(1).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        Me.SecondGrid.DataSource = TaxTable
        Me.SecondGrid.ClearSelection()
        ' TaxTable always holds at least the SUBTOTAL and TOTAL rows here, so the grid scrolls to
        ' show the total at the bottom.
        Me.SecondGrid.FirstDisplayedScrollingRowIndex = Me.SecondGrid.RowCount - 1
    End Sub

    ''' <summary>
    ''' Same summary without any tax. The tax and cess totals stay zero, and only shipping, discount
    ''' and round-off change the item total.
    ''' </summary>
    Private Sub RecalculateTotalsWithoutGst()
        CgstTotal = 0
        IgstTotal = 0
        SgstTotal = 0
        CessTotal = 0
        DiscountAmount = 0
        RoundOffAmount = 0
        ShippingCharge = 0
        TaxTable.Clear()
        ItemsTotal = 0
        For Each itemRow As DataRow In _itemsTable.Rows
            ItemsTotal += CDec(itemRow("TotalPrice").ToString())
        Next
        If Me.ShippingCheckBox.Checked Then
            ShippingCharge = CDec(Val(Me.ShippingAmountTextBox.Text))
            If ShippingCharge > 0 Then
                ' Added before the subtotal is inserted, so the shipping row ends up directly
                ' under SUBTOTAL.
                TaxTable.Rows.Add("SHIPPING", "", "Shipping (+)", Format(ShippingCharge, "0.00"))
            End If
        End If
        ' The tax totals were just reset to zero, so this is the item total.
        Dim netAmount As Decimal = ItemsTotal + CgstTotal + SgstTotal + IgstTotal
        If Val(Me.DiscountAllTextBox.Text) > 0 Then
            ' Unlike the GST version, the percentage applies to ItemsTotal alone; for example,
            ' 1000 at 10% gives 100. A positive fixed amount below still replaces it.
            DiscountAmount = (ItemsTotal * Val(Me.DiscountAllTextBox.Text)) / 100
        End If
        If Val(Me.DiscountAllAmountTextBox.Text) > 0 Then
            DiscountAmount = CDec(Val(Me.DiscountAllAmountTextBox.Text))
        End If
        netAmount = netAmount - DiscountAmount
        netAmount = netAmount + ShippingCharge
        netAmount = Math.Round(netAmount, 2)
        ' Rounds the same way as the GST version: halves go to even, and RoundOffAmount keeps the
        ' sign.
        If My.Forms.DashboardForm.RoundOffTotalBillAmount Then
            Dim roundedAmount As Int64 = Math.Round(netAmount, 0)
            If CDec(roundedAmount) = netAmount Then
                GrandTotal = netAmount
            ElseIf CDec(roundedAmount) < netAmount Then
                TaxTable.Rows.Add("ROUND OFF", "", "Round Off (-)", Format(netAmount - CDec(roundedAmount), "0.00"))
                RoundOffAmount = (netAmount - roundedAmount) * -1
                GrandTotal = roundedAmount
            ElseIf CDec(roundedAmount) > netAmount Then
                TaxTable.Rows.Add("ROUND OFF", "", "Round Off (+)", Format(roundedAmount - netAmount, "0.00"))
                RoundOffAmount = roundedAmount - netAmount
                GrandTotal = roundedAmount
            End If
        Else
            GrandTotal = netAmount
        End If
        ' Inserted at the top, above any shipping row, with round off, discount and total
        ' following.
        Dim subtotalRow As DataRow = TaxTable.NewRow()
        subtotalRow(0) = "SUBTOTAL"
        subtotalRow(1) = ""
        subtotalRow(2) = "Sub Total"
        subtotalRow(3) = Format(ItemsTotal, "0.00")
        TaxTable.Rows.InsertAt(subtotalRow, 0)
        If DiscountAmount > 0 Then
            TaxTable.Rows.Add("DISCOUNT", "", "Discount (-)", Format(DiscountAmount, "0.00"))
        End If
        TaxTable.Rows.Add("TOTAL", "", "TOTAL AMOUNT", Format(GrandTotal, "0.00"))
        Me.SecondGrid.AutoGenerateColumns = False
        Me.SecondGrid.Columns(1).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        Me.SecondGrid.DataSource = TaxTable
        Me.SecondGrid.ClearSelection()
        Me.SecondGrid.FirstDisplayedScrollingRowIndex = Me.SecondGrid.RowCount - 1
    End Sub

    ''' <summary>
    ''' Makes the text of the first two cells bold for the SUBTOTAL and TOTAL rows while the grid
    ''' formats each cell.
    ''' </summary>
    Private Sub BoldSummaryRows(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles SecondGrid.CellFormatting
        ' Grid rows past the end of TaxTable, such as a new-row placeholder, are skipped so the
        ' index lookup below cannot fail.
        If e.RowIndex >= 0 AndAlso e.RowIndex <= TaxTable.Rows.Count - 1 Then
            ' The row type is read through DefaultView, which after ToTable is unsorted and so
            ' matches the order of the grid rows.
            Dim rowType As String = TaxTable.DefaultView(e.RowIndex)("Type").ToString()
            If rowType = "SUBTOTAL" Then
                Me.SecondGrid.Rows(e.RowIndex).Cells(0).Style.Font = SummaryBoldFont
                Me.SecondGrid.Rows(e.RowIndex).Cells(1).Style.Font = SummaryBoldFont
            End If
            If rowType = "TOTAL" Then
                Me.SecondGrid.Rows(e.RowIndex).Cells(0).Style.Font = SummaryBoldFont
                Me.SecondGrid.Rows(e.RowIndex).Cells(1).Style.Font = SummaryBoldFont
            End If
        End If
    End Sub
End Class
