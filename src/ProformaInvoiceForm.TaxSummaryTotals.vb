' Builds the proforma invoice's summary table (tax lines, cess, shipping, discount, round-off and
' grand total) from the item rows in dtCloneTable and binds it to ItemsSummaryGrid.
' RebuildInvoiceRows groups tax by type and by the text of the rate: CGST and SGST when
' _isIntraState is set, IGST otherwise. RebuildPlainTotals builds the same summary with no tax
' lines. Both zero the shared running totals and clear TaxTable before adding anything, so each
' can be called again and the last call decides the grid and the amount fields. FormatSummaryRow
' then bolds the SUBTOTAL and TOTAL rows as the grid paints them.
Imports System.Globalization

Partial Public Class ProformaInvoiceForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A percentage of a total taken from DiscountAllTextBox, replaced by the flat amount in
    ''' DiscountAllAmountTextBox whenever that is positive; stays zero when neither box holds a
    ''' positive number.
    ''' </summary>
    Dim _discountAmount As Decimal
    Dim _shippingAmount As Decimal
    Dim _billAmount As Decimal
    ''' <summary>
    ''' Signed round-off: negative when the bill was rounded down, positive when rounded up, zero
    ''' when no rounding happened.
    ''' </summary>
    Dim _roundOffAmount As Decimal
    Dim _cessTotal As Decimal
    ''' <summary>
    ''' One font shared by every bolded summary cell; it is disposed only in ReleaseSummaryFont, so
    ''' the cells keep a usable font for the form's whole life.
    ''' </summary>
    Dim _summaryBoldFont As New Font("Segoe UI", 10, FontStyle.Bold)

    ''' <summary>
    ''' Recomputes every total and rebuilds TaxTable with tax rows merged by type and rate text,
    ''' then CESS, SHIPPING, ROUND OFF, a leading SUBTOTAL, DISCOUNT and a closing TOTAL.
    ''' </summary>
    Private Sub RebuildInvoiceRows()

        ' The totals below are built with +=, so they must start at zero or a second call would
        ' add onto the previous result.
        _cgstTotal = 0
        _igstTotal = 0
        _salePriceValue = 0
        _cessTotal = 0
        _discountAmount = 0
        _shippingAmount = 0
        _roundOffAmount = 0
        TaxTable.Clear()
        Dim cgstRate As String = String.Empty
        Dim sgstRate As String = String.Empty
        Dim igstRate As String = String.Empty
        Dim cessRate As String = String.Empty
        Dim rowIndex As Integer = 0
        ' Goes False when TaxTable already holds a row for this rate. It is set back to True after
        ' each check so the next item starts fresh.
        Dim isNewRate As Boolean = True

        _totalAmount = 0

        For Each row As DataRow In Me.dtCloneTable.Rows
            ' CDec on the text throws when TotalPrice is empty or not numeric, so every item row
            ' needs a numeric price.
            _totalAmount += CDec(row("TotalPrice").ToString)

            If _isIntraState Then ' For INTRASTATE
                cgstRate = row("CGSTRate").ToString
                sgstRate = row("SGSTRate").ToString
                cessRate = row("CessRate").ToString

                ' Val gives 0 for empty or non-numeric text, so such rows add no cess, and
                ' CDec(cessRate) is reached only for a positive rate.
                If Val(cessRate) > 0 Then

                    ' Example: price 1000 at cess rate 12 gives 1000 * 12 / 100 = 120, kept
                    ' unrounded in _cessTotal.
                    Dim TotalCess As Decimal = (CDec(row("TotalPrice").ToString) * CDec(cessRate)) / 100
                    _cessTotal = _cessTotal + TotalCess
                End If

                ' The first item always takes the Else branch below and opens the table with its
                ' own rows.
                If TaxTable.Rows.Count > 0 Then

                    For Each GSTrow As DataRow In TaxTable.Rows
                        ' Rates match by exact text plus Type, so "9" and "9.00" end up as two
                        ' separate rows.
                        If cgstRate = GSTrow("GSTPercent").ToString And GSTrow("Type").ToString = "CGST" Then
                            isNewRate = False

                        End If

                        If sgstRate = GSTrow("GSTPercent").ToString And GSTrow("Type").ToString = "SGST" Then
                            isNewRate = False
                        End If
                    Next


                    If Not (isNewRate) Then
                        For Each GSTrow As DataRow In TaxTable.Rows

                            If cgstRate = GSTrow("GSTPercent").ToString And GSTrow("Type").ToString = "CGST" Then
                                rowIndex = TaxTable.Rows.IndexOf(GSTrow)
                                ' Amount is stored as text rounded to two places and read back
                                ' here. A merged row is therefore a sum of rounded figures, while
                                ' _cgstTotal keeps the unrounded sum. Example: 33.335 and 33.335
                                ' show 66.67 (33.34 + 33.335), while the total holds 66.67.
                                Dim OLDGST As Decimal = TaxTable.Rows(rowIndex)("Amount")
                                Dim GSTTotal As Decimal = (CDec(row("TotalPrice").ToString) * CDec(cgstRate)) / 100
                                _cgstTotal = _cgstTotal + GSTTotal
                                GSTTotal = GSTTotal + OLDGST
                                TaxTable.Rows(rowIndex)("Amount") = Format(GSTTotal, "0.00")

                            End If

                            If sgstRate = GSTrow("GSTPercent").ToString And GSTrow("Type").ToString = "SGST" Then
                                rowIndex = TaxTable.Rows.IndexOf(GSTrow)
                                Dim OLDGST As Decimal = TaxTable.Rows(rowIndex)("Amount")
                                Dim GSTTotal As Decimal = (CDec(row("TotalPrice").ToString) * CDec(sgstRate)) / 100
                                ' SGST amounts accumulate in _salePriceValue, which later joins
                                ' the bill total next to _cgstTotal.
                                _salePriceValue = _salePriceValue + GSTTotal
                                GSTTotal = GSTTotal + OLDGST
                                TaxTable.Rows(rowIndex)("Amount") = Format(GSTTotal, "0.00")

                            End If

                        Next
                    Else

                        ' A new rate adds one CGST row and one SGST row. Example: price 1000 with
                        ' both rates "9" adds two rows of 90.00.
                        Dim sGSTAmount As Decimal = (CDec(row("TotalPrice").ToString) * CDec(cgstRate)) / 100
                        TaxTable.Rows.Add("CGST", cgstRate, "Add CGST (" & cgstRate & "%)", Format(sGSTAmount, "0.00"))
                        _cgstTotal = _cgstTotal + sGSTAmount

                        Dim cGSTAmount As Decimal = (CDec(row("TotalPrice").ToString) * CDec(sgstRate)) / 100
                        TaxTable.Rows.Add("SGST", sgstRate, "Add SGST (" & sgstRate & "%)", Format(cGSTAmount, "0.00"))
                        _salePriceValue = _salePriceValue + cGSTAmount
                    End If

                    ' Resets the flag only after both tax types of this item have been handled.
                    isNewRate = True
                Else
                    Dim sGSTAmount As Decimal = (CDec(row("TotalPrice").ToString) * CDec(cgstRate)) / 100
                    TaxTable.Rows.Add("CGST", cgstRate, "Add CGST (" & cgstRate & "%)", Format(sGSTAmount, "0.00"))
                    _cgstTotal = _cgstTotal + sGSTAmount

                    Dim cGSTAmount As Decimal = (CDec(row("TotalPrice").ToString) * CDec(sgstRate)) / 100
                    TaxTable.Rows.Add("SGST", sgstRate, "Add SGST (" & sgstRate & "%)", Format(cGSTAmount, "0.00"))
                    _salePriceValue = _salePriceValue + cGSTAmount

                End If

            Else ' For INTERSTATE
                ' Interstate items carry one IGST rate, merged into an existing row by the same
                ' exact-text match used for CGST and SGST.
                igstRate = row("IGSTRate").ToString
                cessRate = row("CessRate").ToString

                If Val(cessRate) > 0 Then

                    Dim TotalCess As Decimal = (CDec(row("TotalPrice").ToString) * CDec(cessRate)) / 100
                    _cessTotal = _cessTotal + TotalCess
                End If

                If TaxTable.Rows.Count > 0 Then

                    For Each GSTrow As DataRow In TaxTable.Rows
                        If igstRate = GSTrow("GSTPercent").ToString And GSTrow("Type").ToString = "IGST" Then
                            isNewRate = False
                        End If
                    Next

                    If Not (isNewRate) Then
                        For Each GSTrow As DataRow In TaxTable.Rows
                            If igstRate = GSTrow("GSTPercent").ToString And GSTrow("Type").ToString = "IGST" Then
                                rowIndex = TaxTable.Rows.IndexOf(GSTrow)
                                Dim OLDGST As Decimal = TaxTable.Rows(rowIndex)("Amount")
                                Dim GSTTotal As Decimal = (CDec(row("TotalPrice").ToString) * CDec(igstRate)) / 100
                                _igstTotal = _igstTotal + GSTTotal
                                GSTTotal = GSTTotal + OLDGST
                                TaxTable.Rows(rowIndex)("Amount") = Format(GSTTotal, "0.00")
                            End If

                        Next
                    Else
                        Dim iGSTAmount As Decimal = (CDec(row("TotalPrice").ToString) * CDec(igstRate)) / 100
                        TaxTable.Rows.Add("IGST", igstRate, "Add IGST (" & igstRate & "%)", Format(iGSTAmount, "0.00"))
                        _igstTotal = _igstTotal + iGSTAmount
                    End If

                    isNewRate = True
                Else
                    Dim iGSTAmount As Decimal = (CDec(row("TotalPrice").ToString) * CDec(igstRate)) / 100
                    TaxTable.Rows.Add("IGST", igstRate, "Add IGST (" & igstRate & "%)", Format(iGSTAmount, "0.00"))
                    _igstTotal = _igstTotal + iGSTAmount
                End If
            End If


        Next
        ' Shipping is taxed like one more item, using the rate chosen in ShippingTaxComboBox, and
        ' only when that rate is positive.
        If ShippingCheckBox.Checked = True Then
            _shippingAmount = Val(ShippingAmountTextBox.Text)
            If Val(ShippingTaxComboBox.Text) > 0 Then

                If _isIntraState Then ' For INTRASTATE

                    ' The combo rate is halved between CGST and SGST and stored as text. Example:
                    ' 18 gives "9", which merges with item rows whose rate text is exactly "9".
                    cgstRate = Math.Round(Val(ShippingTaxComboBox.Text) / 2, 2)
                    sgstRate = Math.Round(Val(ShippingTaxComboBox.Text) / 2, 2)
                    ' Shipping cess uses _shippingCessRate rather than a per-row rate.
                    cessRate = _shippingCessRate

                    If Val(cessRate) > 0 Then

                        Dim TotalCess As Decimal = (_shippingAmount * CDec(cessRate)) / 100
                        _cessTotal = _cessTotal + TotalCess
                    End If

                    If TaxTable.Rows.Count > 0 Then

                        For Each GSTrow As DataRow In TaxTable.Rows
                            If cgstRate = GSTrow("GSTPercent").ToString And GSTrow("Type").ToString = "CGST" Then
                                isNewRate = False
                            End If
                            If sgstRate = GSTrow("GSTPercent").ToString And GSTrow("Type").ToString = "SGST" Then
                                isNewRate = False
                            End If
                        Next

                        If Not (isNewRate) Then

                            For Each GSTrow As DataRow In TaxTable.Rows
                                If cgstRate = GSTrow("GSTPercent").ToString And GSTrow("Type").ToString = "CGST" Then
                                    rowIndex = TaxTable.Rows.IndexOf(GSTrow)
                                    Dim OLDGST As Decimal = TaxTable.Rows(rowIndex)("Amount")
                                    Dim GSTTotal As Decimal = (_shippingAmount * CDec(cgstRate)) / 100
                                    _cgstTotal = _cgstTotal + GSTTotal
                                    GSTTotal = GSTTotal + OLDGST
                                    TaxTable.Rows(rowIndex)("Amount") = Format(GSTTotal, "0.00")
                                End If


                                If sgstRate = GSTrow("GSTPercent").ToString And GSTrow("Type").ToString = "SGST" Then
                                    rowIndex = TaxTable.Rows.IndexOf(GSTrow)
                                    Dim OLDGST As Decimal = TaxTable.Rows(rowIndex)("Amount")
                                    Dim GSTTotal As Decimal = (_shippingAmount * CDec(sgstRate)) / 100
                                    _salePriceValue = _salePriceValue + GSTTotal
                                    GSTTotal = GSTTotal + OLDGST
                                    TaxTable.Rows(rowIndex)("Amount") = Format(GSTTotal, "0.00")

                                End If

                            Next
                        Else

                            Dim sGSTAmount As Decimal = (_shippingAmount * CDec(cgstRate)) / 100
                            TaxTable.Rows.Add("CGST", cgstRate, "Add CGST (" & cgstRate & "%)", Format(sGSTAmount, "0.00"))
                            _cgstTotal = _cgstTotal + sGSTAmount

                            Dim cGSTAmount As Decimal = (_shippingAmount * CDec(sgstRate)) / 100
                            TaxTable.Rows.Add("SGST", sgstRate, "Add SGST (" & sgstRate & "%)", Format(cGSTAmount, "0.00"))
                            _salePriceValue = _salePriceValue + cGSTAmount

                        End If

                        isNewRate = True
                    Else
                        Dim sGSTAmount As Decimal = (_shippingAmount * CDec(cgstRate)) / 100
                        TaxTable.Rows.Add("CGST", cgstRate, "Add CGST (" & cgstRate & "%)", Format(sGSTAmount, "0.00"))
                        _cgstTotal = _cgstTotal + sGSTAmount

                        Dim cGSTAmount As Decimal = (_shippingAmount * CDec(sgstRate)) / 100
                        TaxTable.Rows.Add("SGST", sgstRate, "Add SGST (" & sgstRate & "%)", Format(cGSTAmount, "0.00"))
                        _salePriceValue = _salePriceValue + cGSTAmount

                    End If

                Else ' For INTERSTATE
                    ' Interstate shipping takes the whole combo rate as IGST. Example: 18 stays
                    ' 18.
                    igstRate = Val(ShippingTaxComboBox.Text)
                    cessRate = _shippingCessRate

                    If Val(cessRate) > 0 Then

                        Dim TotalCess As Decimal = (_shippingAmount * CDec(cessRate)) / 100
                        _cessTotal = _cessTotal + TotalCess
                    End If

                    If TaxTable.Rows.Count > 0 Then

                        For Each GSTrow As DataRow In TaxTable.Rows
                            If igstRate = GSTrow("GSTPercent").ToString And GSTrow("Type").ToString = "IGST" Then
                                isNewRate = False

                            End If
                        Next

                        If Not (isNewRate) Then
                            For Each GSTrow As DataRow In TaxTable.Rows
                                If igstRate = GSTrow("GSTPercent").ToString And GSTrow("Type").ToString = "IGST" Then
                                    rowIndex = TaxTable.Rows.IndexOf(GSTrow)
                                    Dim OLDGST As Decimal = TaxTable.Rows(rowIndex)("Amount")
                                    Dim GSTTotal As Decimal = (_shippingAmount * CDec(igstRate)) / 100
                                    _igstTotal = _igstTotal + GSTTotal
                                    GSTTotal = GSTTotal + OLDGST
                                    TaxTable.Rows(rowIndex)("Amount") = Format(GSTTotal, "0.00")
                                End If
                            Next
                        Else
                            Dim iGSTAmount As Decimal = (_shippingAmount * CDec(igstRate)) / 100
                            TaxTable.Rows.Add("IGST", igstRate, "Add IGST (" & igstRate & "%)", Format(iGSTAmount, "0.00"))
                            _igstTotal = _igstTotal + iGSTAmount
                        End If
                        isNewRate = True
                    Else
                        Dim iGSTAmount As Decimal = (_shippingAmount * CDec(igstRate)) / 100
                        TaxTable.Rows.Add("IGST", igstRate, "Add IGST (" & igstRate & "%)", Format(iGSTAmount, "0.00"))
                        _igstTotal = _igstTotal + iGSTAmount
                    End If

                End If

            End If
        End If

        ' Sorting DefaultView does not reorder the table's rows, so ToTable swaps TaxTable for a
        ' sorted copy. Rows added after this point stay in the order they are added, and the new
        ' table's unsorted view lines up with the grid rows.
        TaxTable.DefaultView.Sort = "GSTPercent ASC"
        TaxTable = TaxTable.DefaultView.ToTable
        ' All cess is shown as one combined row, placed after the sorted tax rows.
        If _cessTotal > 0 Then TaxTable.Rows.Add("CESS", "", "Add Cess", Format(_cessTotal, "0.00"))

        If ShippingCheckBox.Checked = True Then
            If _shippingAmount > 0 Then TaxTable.Rows.Add("SHIPPING", "", "Shipping (+)", Format(_shippingAmount, "0.00"))
        End If

        ' Each tax total is rounded to two places before summing, and cess is included; shipping
        ' is not. Example: 1000 + 90 + 90 = 1180.
        Dim actTotal As Decimal = _totalAmount + Math.Round(_cgstTotal, 2) + Math.Round(_salePriceValue, 2) + Math.Round(_igstTotal, 2) + Math.Round(_cessTotal, 2)

        ' The percentage applies to the tax-inclusive figure, so 10% of 1180 is 118. A positive
        ' flat amount on the next line replaces it.
        If Val(DiscountAllTextBox.Text) > 0 Then _discountAmount = actTotal * Val(DiscountAllTextBox.Text) / 100
        If Val(DiscountAllAmountTextBox.Text) > 0 Then _discountAmount = Val(DiscountAllAmountTextBox.Text)

        actTotal = actTotal - _discountAmount
        ' Shipping is added after the discount, so it is never discounted.
        actTotal = actTotal + _shippingAmount


        actTotal = Math.Round(actTotal, 2)

        If My.Forms.DashboardForm.RoundOffTotalBillAmount = True Then
            ' Math.Round on a Decimal rounds halves to the even neighbour: 1234.50 becomes 1234
            ' and 1235.50 becomes 1236.
            Dim actBillAmount As Int64 = Math.Round(actTotal, 0)
            If actBillAmount = actTotal Then

                _billAmount = actTotal

            Else
                If actBillAmount < actTotal Then
                    ' Example: 1234.40 rounds to 1234, adding a "Round Off (-)" row of 0.40, with
                    ' _roundOffAmount at -0.40.
                    TaxTable.Rows.Add("ROUND OFF", "", "Round Off (-)", Format(actTotal - actBillAmount, "0.00"))
                    _roundOffAmount = (actTotal - actBillAmount) * (-1)
                End If
                If actBillAmount > actTotal Then
                    ' Example: 1234.56 rounds to 1235, adding a "Round Off (+)" row of 0.44, with
                    ' _roundOffAmount at 0.44.
                    TaxTable.Rows.Add("ROUND OFF", "", "Round Off (+)", Format(actBillAmount - actTotal, "0.00"))
                    _roundOffAmount = actBillAmount - actTotal
                End If

                _billAmount = actBillAmount
            End If
        Else
            _billAmount = actTotal

        End If


        ' Built last but inserted at position 0, so SUBTOTAL heads the table. The indices fill
        ' Type, GSTPercent, the label and Amount in the order that Rows.Add uses.
        Dim rowSubTotal As DataRow = TaxTable.NewRow()
        rowSubTotal(0) = "SUBTOTAL"
        rowSubTotal(1) = ""
        rowSubTotal(2) = "Sub Total"
        rowSubTotal(3) = Format(_totalAmount, "0.00")
        TaxTable.Rows.InsertAt(rowSubTotal, 0)

        ' DISCOUNT is listed after any ROUND OFF row, even though it was subtracted before
        ' rounding.
        If _discountAmount > 0 Then TaxTable.Rows.Add("DISCOUNT", "", "Discount (-)", Format(_discountAmount, "0.00"))

        TaxTable.Rows.Add("TOTAL", "", "TOTAL AMOUNT", Format(_billAmount, "0.00"))


        ' Keeps the designer-defined columns instead of generating one per TaxTable column.
        ItemsSummaryGrid.AutoGenerateColumns = False
        ' The en-IN culture gives Indian-style formatting to values in the second column.
        ItemsSummaryGrid.Columns(1).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        ItemsSummaryGrid.DataSource = TaxTable
        ItemsSummaryGrid.ClearSelection()
        ' Scrolls to the last grid row so the bottom of the summary, where TOTAL is added, is in
        ' view.
        ItemsSummaryGrid.FirstDisplayedScrollingRowIndex = ItemsSummaryGrid.RowCount - 1



    End Sub

    ''' <summary>
    ''' Same summary with no tax lines: the tax totals stay zero, and the table gets SHIPPING, ROUND
    ''' OFF, SUBTOTAL, DISCOUNT and TOTAL rows.
    ''' </summary>
    Private Sub RebuildPlainTotals()

        _cgstTotal = 0
        _igstTotal = 0
        _salePriceValue = 0
        _cessTotal = 0
        _discountAmount = 0
        _shippingAmount = 0
        _roundOffAmount = 0

        TaxTable.Clear()

        _totalAmount = 0

        For Each row As DataRow In Me.dtCloneTable.Rows
            _totalAmount += CDec(row("TotalPrice").ToString)
        Next

        If ShippingCheckBox.Checked = True Then
            _shippingAmount = Val(ShippingAmountTextBox.Text)
            ' Added before SUBTOTAL is inserted at 0, so the order becomes SUBTOTAL, SHIPPING,
            ' ROUND OFF, DISCOUNT, TOTAL.
            If _shippingAmount > 0 Then TaxTable.Rows.Add("SHIPPING", "", "Shipping (+)", Format(_shippingAmount, "0.00"))
        End If

        ' With all tax totals at zero, this equals _totalAmount.
        Dim billTotal As Decimal = _totalAmount + _cgstTotal + _salePriceValue + _igstTotal

        ' Unlike RebuildInvoiceRows, the percentage here applies to the item sum alone. Example:
        ' 10% of 1000 is 100.
        If Val(DiscountAllTextBox.Text) > 0 Then _discountAmount = _totalAmount * Val(DiscountAllTextBox.Text) / 100
        If Val(DiscountAllAmountTextBox.Text) > 0 Then _discountAmount = Val(DiscountAllAmountTextBox.Text)
        billTotal = billTotal - _discountAmount
        billTotal = billTotal + _shippingAmount

        billTotal = Math.Round(billTotal, 2)

        If My.Forms.DashboardForm.RoundOffTotalBillAmount = True Then
            ' Same half-to-even rounding and signed round-off rules as in RebuildInvoiceRows.
            Dim roundedAmount As Int64 = Math.Round(billTotal, 0)
            If roundedAmount = billTotal Then
                _billAmount = billTotal

            Else
                If roundedAmount < billTotal Then
                    TaxTable.Rows.Add("ROUND OFF", "", "Round Off (-)", Format(billTotal - roundedAmount, "0.00"))
                    _roundOffAmount = (billTotal - roundedAmount) * (-1)
                End If
                If roundedAmount > billTotal Then
                    TaxTable.Rows.Add("ROUND OFF", "", "Round Off (+)", Format(roundedAmount - billTotal, "0.00"))
                    _roundOffAmount = roundedAmount - billTotal
                End If

                _billAmount = roundedAmount
            End If
        Else
            _billAmount = billTotal

        End If

        Dim rowSubTotal As DataRow = TaxTable.NewRow()
        rowSubTotal(0) = "SUBTOTAL"
        rowSubTotal(1) = ""
        rowSubTotal(2) = "Sub Total"
        rowSubTotal(3) = Format(_totalAmount, "0.00")
        TaxTable.Rows.InsertAt(rowSubTotal, 0)

        If _discountAmount > 0 Then TaxTable.Rows.Add("DISCOUNT", "", "Discount (-)", Format(_discountAmount, "0.00"))

        TaxTable.Rows.Add("TOTAL", "", "TOTAL AMOUNT", Format(_billAmount, "0.00"))

        ItemsSummaryGrid.AutoGenerateColumns = False
        ItemsSummaryGrid.Columns(1).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        ItemsSummaryGrid.DataSource = TaxTable
        ItemsSummaryGrid.ClearSelection()
        ItemsSummaryGrid.FirstDisplayedScrollingRowIndex = ItemsSummaryGrid.RowCount - 1

    End Sub


    ''' <summary>
    ''' Runs for each cell the grid formats and bolds the first two cells of rows whose Type is
    ''' SUBTOTAL or TOTAL.
    ''' </summary>
    Private Sub FormatSummaryRow(ByVal sender As Object,
                     ByVal e As DataGridViewCellFormattingEventArgs) _
                     Handles ItemsSummaryGrid.CellFormatting

        ' Skips header cells (RowIndex -1) and any grid row index beyond TaxTable's rows.
        If e.RowIndex >= 0 AndAlso e.RowIndex <= TaxTable.Rows.Count - 1 Then
            ' Reads Type through DefaultView by position. The view carries no sort after the
            ' rebuild, so position n here is grid row n.
            Dim TYPE = TaxTable.DefaultView(e.RowIndex)("Type").ToString()

            If TYPE = "SUBTOTAL" Then
                ItemsSummaryGrid.Rows(e.RowIndex).Cells(0).Style.Font = _summaryBoldFont
                ItemsSummaryGrid.Rows(e.RowIndex).Cells(1).Style.Font = _summaryBoldFont
            End If
            If TYPE = "TOTAL" Then
                ItemsSummaryGrid.Rows(e.RowIndex).Cells(0).Style.Font = _summaryBoldFont
                ItemsSummaryGrid.Rows(e.RowIndex).Cells(1).Style.Font = _summaryBoldFont
            End If

        End If

    End Sub

    ''' <summary>
    ''' Disposes the shared bold font only when the form itself is disposed, after no cell can draw
    ''' with it.
    ''' </summary>
    Private Sub ReleaseSummaryFont(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Disposed
        _summaryBoldFont.Dispose()
    End Sub


End Class
