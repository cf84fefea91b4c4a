' Builds the totals panel of the invoice form as a small table of labelled rows (sub total,
' per-rate tax lines, cess, shipping, discount, round off and total) and binds it to ItemsGrid2.
' BuildTaxSummary walks ItemsTable and the optional shipping charge, grouping tax into one row per
' rate, as a CGST/SGST pair when _autoRefresh is True or as IGST otherwise. BuildTotalsSummary
' builds the same layout with no tax rows. Both reset the shared accumulators and _detailTable
' first, then set _basePrice, _discountAmount and _roundOffAmount for other code to read.
' FormatSummaryRow then bolds the sub total and total rows as the grid paints.
Imports System.Globalization
Imports System.Math

Partial Public Class InvoiceForm2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared and created once, so every CellFormatting event reuses one Font instead of allocating
    ''' a new one per cell.
    ''' </summary>
    Private Shared ReadOnly SummaryBoldFont As New Font("Segoe UI", 9.0, FontStyle.Bold)

    ''' <summary>
    ''' Rebuilds the tax summary from scratch, so it can be called again after any change to items,
    ''' shipping or discount fields without double counting.
    ''' </summary>
    Private Sub BuildTaxSummary()
        ' All accumulators are zeroed here because every tax branch below only adds to them.
        _cardAmount = 0
        _chequeAmount = 0
        _creditAmount = 0
        _cessAmount = 0
        _discountAmount = 0
        _roundOffAmount = 0
        ' Clear keeps the table's columns (Type, GSTPercent, label, Amount in Rows.Add order) and
        ' drops the rows of the previous build.
        _detailTable.Clear()
        Dim cgstRate As String = String.Empty
        Dim sgstRate As String = String.Empty
        Dim igstRate As String = String.Empty
        Dim cessRate As String = String.Empty
        Dim rowIndex As Integer = 0
        ' isNewRate is set back to True after each lookup so every item and the shipping charge
        ' start from a fresh "no matching row" state.
        Dim isNewRate As Boolean = True
        CurrentTotal = 0
        ' _autoRefresh picks the tax split: True books CGST and SGST per item, False books a
        ' single IGST per item.
        If _autoRefresh = True Then
            For Each itemRow As DataRow In ItemsTable.Rows
                ' TotalPrice is read as text and converted implicitly on the add, so the sub total
                ' is the plain sum of line prices before any tax.
                CurrentTotal += itemRow("TotalPrice").ToString()
                cgstRate = itemRow("CGSTRate").ToString()
                sgstRate = itemRow("SGSTRate").ToString()
                cessRate = itemRow("CessRate").ToString()

                ' Cess is summed into one figure rather than per-rate rows, e.g. a 1000.00 item at
                ' 1% cess adds 10.00 to _cessAmount.
                If Val(cessRate) > 0 Then
                    Dim cessValue As Decimal = (CDec(itemRow("TotalPrice").ToString()) * CDec(cessRate)) / 100
                    _cessAmount += cessValue
                End If
                ' With an empty table there is nothing to match, so the first item always creates
                ' its rows directly in the outer Else.
                If _detailTable.Rows.Count > 0 Then
                    For Each taxRow As DataRow In _detailTable.Rows
                        ' Rates are compared as text, so only items whose rate strings are
                        ' identical share a row; "9" and "9.0" produce separate rows.
                        If cgstRate = taxRow("GSTPercent").ToString() And taxRow("Type").ToString() = "CGST" Then
                            isNewRate = False
                        End If
                        If sgstRate = taxRow("GSTPercent").ToString() And taxRow("Type").ToString() = "SGST" Then
                            isNewRate = False
                        End If
                    Next
                    ' A second pass finds the matching row and adds this item's tax to the Amount
                    ' already stored there, which is kept as formatted text and parsed back with
                    ' CDec.
                    If isNewRate = False Then
                        For Each taxRow As DataRow In _detailTable.Rows
                            If cgstRate = taxRow("GSTPercent").ToString() And taxRow("Type").ToString() = "CGST" Then
                                rowIndex = _detailTable.Rows.IndexOf(taxRow)
                                Dim existingAmount = CDec(_detailTable.Rows(rowIndex)("Amount"))
                                ' Example: a first item of 1000.00 at 9% CGST gives 90.00; a
                                ' second item of 500.00 at 9% adds 45.00, and the row becomes
                                ' "135.00".
                                Dim taxAmount As Decimal = (CDec(itemRow("TotalPrice").ToString()) * CDec(cgstRate)) / 100
                                ' _cardAmount accumulates the unrounded CGST total, while the row
                                ' shows only the 2-place formatted running amount.
                                _cardAmount += taxAmount
                                taxAmount = taxAmount + existingAmount
                                _detailTable.Rows(rowIndex)("Amount") = Format(taxAmount, "0.00")
                            End If
                            If sgstRate = taxRow("GSTPercent").ToString() And taxRow("Type").ToString() = "SGST" Then
                                rowIndex = _detailTable.Rows.IndexOf(taxRow)
                                Dim existingAmount = CDec(_detailTable.Rows(rowIndex)("Amount"))
                                Dim taxAmount As Decimal = (CDec(itemRow("TotalPrice").ToString()) * CDec(sgstRate)) / 100
                                ' _creditAmount accumulates the SGST total in the same way as
                                ' _cardAmount does for CGST.
                                _creditAmount += taxAmount
                                taxAmount = taxAmount + existingAmount
                                _detailTable.Rows(rowIndex)("Amount") = Format(taxAmount, "0.00")
                            End If
                        Next
                    Else
                        ' No row matched this item's rates, so a new CGST row and SGST row are
                        ' appended, each labelled with the rate text, e.g. "Add CGST (9%)".
                        Dim cgstAmount As Decimal = (CDec(itemRow("TotalPrice").ToString()) * CDec(cgstRate)) / 100
                        _detailTable.Rows.Add("CGST", cgstRate, "Add CGST (" & cgstRate & "%)", Format(cgstAmount, "0.00"))
                        _cardAmount += cgstAmount

                        Dim sgstAmount As Decimal = (CDec(itemRow("TotalPrice").ToString()) * CDec(sgstRate)) / 100
                        _detailTable.Rows.Add("SGST", sgstRate, "Add SGST (" & sgstRate & "%)", Format(sgstAmount, "0.00"))
                        _creditAmount += sgstAmount
                    End If
                    isNewRate = True
                Else
                    ' Same row creation as the no-match case, reached only for the first item
                    ' while the table is still empty.
                    Dim cgstAmount As Decimal = (CDec(itemRow("TotalPrice").ToString()) * CDec(cgstRate)) / 100
                    _detailTable.Rows.Add("CGST", cgstRate, "Add CGST (" & cgstRate & "%)", Format(cgstAmount, "0.00"))
                    _cardAmount += cgstAmount

                    Dim sgstAmount As Decimal = (CDec(itemRow("TotalPrice").ToString()) * CDec(sgstRate)) / 100
                    _detailTable.Rows.Add("SGST", sgstRate, "Add SGST (" & sgstRate & "%)", Format(sgstAmount, "0.00"))
                    _creditAmount += sgstAmount
                End If
            Next
        Else
            ' IGST branch: one tax row per distinct IGST rate text, with the totals collected in
            ' _chequeAmount.
            For Each itemRow As DataRow In ItemsTable.Rows
                CurrentTotal += itemRow("TotalPrice").ToString()
                igstRate = itemRow("IGSTRate").ToString()
                cessRate = itemRow("CessRate").ToString()

                If Val(cessRate) > 0 Then
                    Dim cessValue As Decimal = (CDec(itemRow("TotalPrice").ToString()) * CDec(cessRate)) / 100
                    _cessAmount += cessValue
                End If
                If _detailTable.Rows.Count > 0 Then
                    For Each taxRow As DataRow In _detailTable.Rows
                        ' Only rows typed IGST are considered, so a CGST or SGST row with the same
                        ' percent never absorbs IGST tax.
                        If igstRate = taxRow("GSTPercent").ToString() And taxRow("Type").ToString() = "IGST" Then
                            isNewRate = False
                        End If
                    Next
                    If isNewRate = False Then
                        For Each taxRow As DataRow In _detailTable.Rows
                            If igstRate = taxRow("GSTPercent").ToString() And taxRow("Type").ToString() = "IGST" Then
                                rowIndex = _detailTable.Rows.IndexOf(taxRow)

                                Dim existingAmount = CDec(_detailTable.Rows(rowIndex)("Amount"))
                                Dim taxAmount As Decimal = (CDec(itemRow("TotalPrice").ToString()) * CDec(igstRate)) / 100
                                _chequeAmount += taxAmount
                                taxAmount = taxAmount + existingAmount
                                _detailTable.Rows(rowIndex)("Amount") = Format(taxAmount, "0.00")
                            End If
                        Next
                    Else
                        Dim igstAmount As Decimal = (CDec(itemRow("TotalPrice").ToString()) * CDec(igstRate)) / 100
                        _detailTable.Rows.Add("IGST", igstRate, "Add IGST (" & igstRate & "%)", Format(igstAmount, "0.00"))
                        _chequeAmount += igstAmount

                    End If
                    ' Reset so the next item's lookup does not inherit this item's match.
                    isNewRate = True
                Else
                    Dim igstAmount As Decimal = (CDec(itemRow("TotalPrice").ToString()) * CDec(igstRate)) / 100
                    _detailTable.Rows.Add("IGST", igstRate, "Add IGST (" & igstRate & "%)", Format(igstAmount, "0.00"))
                    _chequeAmount += igstAmount
                End If
            Next
        End If

        ' Shipping is taxed only when its tax rate is above zero; an untaxed shipping charge still
        ' reaches the total through ShippingAmount at the end.
        If ShippingCheckBox.Checked = True Then
            ' Val returns 0 for empty or non-numeric text, so a blank shipping box contributes
            ' nothing.
            ShippingAmount = Val(ShippingAmountTextBox.Text)
            If Val(ShippingTaxComboBox.Text) > 0 Then
                If _autoRefresh = True Then
                    ' The shipping rate is halved for the CGST/SGST split and the Double result
                    ' becomes the rate text, e.g. 18 gives "9" and 5 gives "2.5"; it joins an
                    ' item's row only if that text equals the item's rate text.
                    cgstRate = Round(Val(ShippingTaxComboBox.Text) / 2, 2)
                    sgstRate = Round(Val(ShippingTaxComboBox.Text) / 2, 2)
                    ' Shipping cess uses its own stored rate, not any item's cess rate.
                    cessRate = _shippingCessRate
                    If Val(cessRate) > 0 Then
                        Dim cessValue As Decimal = (ShippingAmount * CDec(cessRate)) / 100
                        _cessAmount += cessValue
                    End If


                    ' This lookup, merge and create sequence mirrors the per-item CGST/SGST logic
                    ' with ShippingAmount as the taxable value.
                    If _detailTable.Rows.Count > 0 Then
                        For Each taxRow As DataRow In _detailTable.Rows
                            If cgstRate = taxRow("GSTPercent").ToString() And taxRow("Type").ToString() = "CGST" Then
                                isNewRate = False
                            End If
                            If sgstRate = taxRow("GSTPercent").ToString() And taxRow("Type").ToString() = "SGST" Then
                                isNewRate = False
                            End If
                        Next
                        If isNewRate = False Then
                            For Each taxRow As DataRow In _detailTable.Rows
                                If cgstRate = taxRow("GSTPercent").ToString() And taxRow("Type").ToString() = "CGST" Then
                                    rowIndex = _detailTable.Rows.IndexOf(taxRow)
                                    Dim existingAmount = CDec(_detailTable.Rows(rowIndex)("Amount"))
                                    Dim taxAmount As Decimal = (ShippingAmount * CDec(cgstRate)) / 100
                                    _cardAmount += taxAmount
                                    taxAmount = taxAmount + existingAmount
                                    _detailTable.Rows(rowIndex)("Amount") = Format(taxAmount, "0.00")
                                End If
                                If sgstRate = taxRow("GSTPercent").ToString() And taxRow("Type").ToString() = "SGST" Then
                                    rowIndex = _detailTable.Rows.IndexOf(taxRow)
                                    Dim existingAmount = CDec(_detailTable.Rows(rowIndex)("Amount"))
                                    Dim taxAmount As Decimal = (ShippingAmount * CDec(sgstRate)) / 100
                                    _creditAmount += taxAmount
                                    taxAmount = taxAmount + existingAmount
                                    _detailTable.Rows(rowIndex)("Amount") = Format(taxAmount, "0.00")
                                End If
                            Next

                        Else
                            Dim cgstAmount As Decimal = (ShippingAmount * CDec(cgstRate)) / 100
                            _detailTable.Rows.Add("CGST", cgstRate, "Add CGST (" & cgstRate & "%)", Format(cgstAmount, "0.00"))
                            _cardAmount += cgstAmount

                            Dim sgstAmount As Decimal = (ShippingAmount * CDec(sgstRate)) / 100
                            _detailTable.Rows.Add("SGST", sgstRate, "Add SGST (" & sgstRate & "%)", Format(sgstAmount, "0.00"))
                            _creditAmount += sgstAmount

                        End If
                        isNewRate = True
                    Else
                        Dim cgstAmount As Decimal = (ShippingAmount * CDec(cgstRate)) / 100
                        _detailTable.Rows.Add("CGST", cgstRate, "Add CGST (" & cgstRate & "%)", Format(cgstAmount, "0.00"))
                        _cardAmount += cgstAmount

                        Dim sgstAmount As Decimal = (ShippingAmount * CDec(sgstRate)) / 100
                        _detailTable.Rows.Add("SGST", sgstRate, "Add SGST (" & sgstRate & "%)", Format(sgstAmount, "0.00"))
                        _creditAmount += sgstAmount
                    End If
                Else
                    ' For the IGST case the full shipping rate is used without halving, again
                    ' stored as text for the row match.
                    igstRate = Val(ShippingTaxComboBox.Text)
                    cessRate = _shippingCessRate
                    If Val(cessRate) > 0 Then
                        Dim cessValue As Decimal = (ShippingAmount * CDec(cessRate)) / 100
                        _cessAmount += cessValue
                    End If
                    If _detailTable.Rows.Count > 0 Then
                        For Each taxRow As DataRow In _detailTable.Rows
                            If igstRate = taxRow("GSTPercent").ToString() And taxRow("Type").ToString() = "IGST" Then
                                isNewRate = False
                            End If
                        Next
                        If isNewRate = False Then
                            For Each taxRow As DataRow In _detailTable.Rows
                                If igstRate = taxRow("GSTPercent").ToString() And taxRow("Type").ToString() = "IGST" Then
                                    rowIndex = _detailTable.Rows.IndexOf(taxRow)

                                    Dim existingAmount = CDec(_detailTable.Rows(rowIndex)("Amount"))
                                    Dim taxAmount As Decimal = (ShippingAmount * CDec(igstRate)) / 100
                                    _chequeAmount += taxAmount
                                    taxAmount = taxAmount + existingAmount
                                    _detailTable.Rows(rowIndex)("Amount") = Format(taxAmount, "0.00")
                                End If
                            Next
                        Else
                            Dim igstAmount As Decimal = (ShippingAmount * CDec(igstRate)) / 100
                            _detailTable.Rows.Add("IGST", igstRate, "Add IGST (" & igstRate & "%)", Format(igstAmount, "0.00"))
                            _chequeAmount += igstAmount
                        End If
                        isNewRate = True
                    Else
                        Dim igstAmount As Decimal = (ShippingAmount * CDec(igstRate)) / 100
                        _detailTable.Rows.Add("IGST", igstRate, "Add IGST (" & igstRate & "%)", Format(igstAmount, "0.00"))
                        _chequeAmount += igstAmount
                    End If
                End If
            End If
        End If
        ' Tax rows are ordered by GSTPercent before the fixed rows are added.
        _detailTable.DefaultView.Sort = "GSTPercent ASC"
        ' ToTable copies the rows in sorted order into a new table with no sort on its view, so
        ' the CESS, SHIPPING, ROUND OFF, SUBTOTAL, DISCOUNT and TOTAL rows added below keep the
        ' positions they are inserted at, and view indexes match table indexes for
        ' FormatSummaryRow.
        _detailTable = _detailTable.DefaultView.ToTable()
        Dim grandTotal As Decimal = 0
        ' The cess row appears only when some item or shipping carried a positive cess rate.
        If _cessAmount > 0 Then
            _detailTable.Rows.Add("CESS", "", "Add Cess", Format(_cessAmount, "0.00"))
        End If
        If ShippingCheckBox.Checked = True Then
            If ShippingAmount > 0 Then
                _detailTable.Rows.Add("SHIPPING", "", "Shipping (+)", Format(ShippingAmount, "0.00"))
            End If
        End If

        ' Each tax total is rounded to 2 places before summing, e.g. sub total 1500.00 + CGST
        ' 67.50 + SGST 67.50 + cess 0 = 1635.00.
        grandTotal = CurrentTotal + Math.Round(_cardAmount, 2) + Math.Round(_creditAmount, 2) + Math.Round(_chequeAmount, 2) + Math.Round(_cessAmount, 2)

        ' A percentage discount is taken on the tax-inclusive total, e.g. 10% of 1635.00 = 163.50.
        If Val(DiscountAllTextBox.Text) > 0 Then
            _discountAmount = grandTotal * Val(DiscountAllTextBox.Text) / 100
        End If
        ' Checked second, so a positive fixed discount amount replaces any percentage discount
        ' when both are filled in.
        If Val(DiscountAllAmountTextBox.Text) > 0 Then
            _discountAmount = Val(DiscountAllAmountTextBox.Text)
        End If

        ' Shipping is added after the discount, so the discount never reduces the shipping charge;
        ' the shipping tax is already in the tax totals.
        grandTotal = grandTotal - _discountAmount
        grandTotal = grandTotal + ShippingAmount
        ' Math.Round on a Decimal rounds a midpoint to even, e.g. 10.125 becomes 10.12.
        grandTotal = Round(grandTotal, 2)

        If My.Forms.DashboardForm.RoundOffTotalBillAmount Then
            ' Decimal.Round uses ToEven, so 100.50 becomes 100 and 101.50 becomes 102. A total of
            ' 100.40 adds "Round Off (-) 0.40" and sets _roundOffAmount to -0.40.
            Dim roundedTotal As Int64 = Convert.ToInt64(Decimal.Round(grandTotal, 0, MidpointRounding.ToEven))

            ' A total that is already whole gets no ROUND OFF row, and _roundOffAmount keeps the 0
            ' set at the start.
            If CDec(roundedTotal) = grandTotal Then
                _basePrice = grandTotal
            Else
                If CDec(roundedTotal) < grandTotal Then
                    _detailTable.Rows.Add("ROUND OFF", "", "Round Off (-)", Format(grandTotal - CDec(roundedTotal), "0.00"))
                    _roundOffAmount = (grandTotal - CDec(roundedTotal)) * -1
                End If
                ' Example: 100.60 rounds to 101, adding "Round Off (+) 0.40" and setting
                ' _roundOffAmount to 0.40.
                If CDec(roundedTotal) > grandTotal Then
                    _detailTable.Rows.Add("ROUND OFF", "", "Round Off (+)", Format(CDec(roundedTotal) - grandTotal, "0.00"))
                    _roundOffAmount = CDec(roundedTotal) - grandTotal
                End If
                ' _basePrice holds the whole-number payable amount whenever a round-off row was
                ' added.
                _basePrice = roundedTotal
            End If
        Else
            _basePrice = grandTotal
        End If

        ' SUBTOTAL is built by column position and inserted at index 0 after sorting, so it heads
        ' the summary ahead of the tax rows.
        Dim drData As DataRow = _detailTable.NewRow
        drData(0) = "SUBTOTAL"
        drData(1) = ""
        drData(2) = "Sub Total"
        drData(3) = Format(CurrentTotal, "0.00")
        _detailTable.Rows.InsertAt(drData, 0)

        ' The discount row goes after any round-off row in the display, although the discount was
        ' applied before rounding.
        If _discountAmount > 0 Then
            _detailTable.Rows.Add("DISCOUNT", "", "Discount (-)", Format(_discountAmount, "0.00"))
        End If
        ' TOTAL is always the last row and shows _basePrice, not the pre-rounding grandTotal.
        _detailTable.Rows.Add("TOTAL", "", "TOTAL AMOUNT", Format(_basePrice, "0.00"))

        ' With auto generation off, the grid shows only its predefined columns bound to this
        ' table.
        ItemsGrid2.AutoGenerateColumns = False
        ' The en-IN culture gives Indian digit grouping to values in that column that are
        ' formatted through the cell style.
        ItemsGrid2.Columns(1).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        ' Rebinding is needed each time because _detailTable now refers to the new table made by
        ' ToTable.
        ItemsGrid2.DataSource = _detailTable
        ItemsGrid2.ClearSelection()
        ItemsGrid2.ReadOnly = True
        ' SUBTOTAL and TOTAL are always present, so RowCount is at least 2 and the index is never
        ' negative; this scrolls the TOTAL row into view.
        ItemsGrid2.FirstDisplayedScrollingRowIndex = ItemsGrid2.RowCount() - 1


    End Sub
    ''' <summary>
    ''' Builds the same summary layout as BuildTaxSummary with no tax, cess or per-rate rows, so the
    ''' total is the sub total less discount plus shipping.
    ''' </summary>
    Private Sub BuildTotalsSummary()
        _cardAmount = 0
        _chequeAmount = 0
        _creditAmount = 0
        _cessAmount = 0
        _discountAmount = 0
        _roundOffAmount = 0
        _detailTable.Clear()
        CurrentTotal = 0
        For Each itemRow As DataRow In ItemsTable.Rows
            ' Only the sub total is gathered; no rate columns of the items are read here.
            CurrentTotal += itemRow("TotalPrice").ToString()
        Next


        ' Shipping is added as its row first, so after SUBTOTAL is inserted the order is SUBTOTAL,
        ' SHIPPING, ROUND OFF, DISCOUNT, TOTAL.
        If ShippingCheckBox.Checked = True Then
            ShippingAmount = Val(ShippingAmountTextBox.Text)
            If ShippingAmount > 0 Then
                _detailTable.Rows.Add("SHIPPING", "", "Shipping (+)", Format(ShippingAmount, "0.00"))
            End If
        End If


        ' The three tax fields were just set to 0, so this equals CurrentTotal.
        Dim grandTotal As Decimal = CurrentTotal + _cardAmount + _creditAmount + _chequeAmount


        ' Here the percentage applies to the item sub total, e.g. 10% of 1500.00 = 150.00.
        If Val(DiscountAllTextBox.Text) > 0 Then
            _discountAmount = CurrentTotal * Val(DiscountAllTextBox.Text) / 100
        End If
        ' As in BuildTaxSummary, a positive fixed amount replaces the percentage discount.
        If Val(DiscountAllAmountTextBox.Text) > 0 Then
            _discountAmount = Val(DiscountAllAmountTextBox.Text)
        End If

        grandTotal = grandTotal - _discountAmount
        grandTotal = grandTotal + ShippingAmount

        grandTotal = Round(grandTotal, 2)


        If My.Forms.DashboardForm.RoundOffTotalBillAmount Then
            ' Same round-to-whole step as BuildTaxSummary, using midpoint-to-even, e.g. 1352.50
            ' becomes 1352 with "Round Off (-) 0.50".
            Dim roundedTotal As Int64 = Convert.ToInt64(Decimal.Round(grandTotal, 0, MidpointRounding.ToEven))
            If CDec(roundedTotal) = grandTotal Then
                _basePrice = grandTotal
            Else
                If CDec(roundedTotal) < grandTotal Then
                    _detailTable.Rows.Add("ROUND OFF", "", "Round Off (-)", Format(grandTotal - CDec(roundedTotal), "0.00"))
                    _roundOffAmount = (grandTotal - CDec(roundedTotal)) * -1
                End If
                If CDec(roundedTotal) > grandTotal Then
                    _detailTable.Rows.Add("ROUND OFF", "", "Round Off (+)", Format(CDec(roundedTotal) - grandTotal, "0.00"))
                    _roundOffAmount = CDec(roundedTotal) - grandTotal
                End If
                ' _basePrice is the rounded whole amount whenever a round-off row was added.
                _basePrice = roundedTotal
            End If
        Else
            _basePrice = grandTotal
        End If


        ' Inserted at index 0 after the shipping and round-off rows, so it heads the list.
        Dim drData As DataRow = _detailTable.NewRow
        drData(0) = "SUBTOTAL"
        drData(1) = ""
        drData(2) = "Sub Total"
        drData(3) = Format(CurrentTotal, "0.00")
        _detailTable.Rows.InsertAt(drData, 0)


        If _discountAmount > 0 Then
            _detailTable.Rows.Add("DISCOUNT", "", "Discount (-)", Format(_discountAmount, "0.00"))
        End If
        ' TOTAL is appended last so the scroll at the end brings it into view.
        _detailTable.Rows.Add("TOTAL", "", "TOTAL AMOUNT", Format(_basePrice, "0.00"))

        ItemsGrid2.AutoGenerateColumns = False
        ItemsGrid2.Columns(1).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        ItemsGrid2.DataSource = _detailTable
        ItemsGrid2.ClearSelection()
        ItemsGrid2.ReadOnly = True
        ItemsGrid2.FirstDisplayedScrollingRowIndex = ItemsGrid2.RowCount() - 1

    End Sub

    ''' <summary>
    ''' Runs for every cell the grid paints and bolds the label and the next column of the SUBTOTAL
    ''' and TOTAL rows.
    ''' </summary>
    Private Sub FormatSummaryRow(ByVal sender As Object, ByVal e As Windows.Forms.DataGridViewCellFormattingEventArgs) Handles ItemsGrid2.CellFormatting
        ' The bounds check skips grid rows with no backing data row, such as a new-row
        ' placeholder, which would otherwise index past the view.
        If e.RowIndex >= 0 AndAlso e.RowIndex <= _detailTable.Rows.Count - 1 Then
            ' The row type is read through DefaultView, which is unsorted after ToTable, so grid
            ' row index and view index refer to the same row.
            Dim rowType As String = _detailTable.DefaultView(e.RowIndex)("Type").ToString()
            If rowType = "SUBTOTAL" Then
                ' Only the cell style for this paint is changed, so the bold face has to be
                ' reapplied on every formatting event.
                If e.ColumnIndex = 0 OrElse e.ColumnIndex = 1 Then e.CellStyle.Font = SummaryBoldFont
            End If
            If rowType = "TOTAL" Then
                If e.ColumnIndex = 0 OrElse e.ColumnIndex = 1 Then e.CellStyle.Font = SummaryBoldFont
            End If
        End If
    End Sub


End Class
