' Builds the sale return's summary grid by turning the item rows in ItemsTable, the optional
' shipping charge, TCS, discount and round-off into labelled rows of SummaryTable, and binds that
' table to FormattingGridView. BuildTaxSummary groups tax by type and rate, CGST plus SGST for
' intra-state or IGST otherwise, and rolls every cess into one row. BuildSummaryWithoutTax shows
' only subtotal, shipping, round-off and total. Both reset and then refill the shared running
' totals (_subTotal, _cgstTotal, _grandTotal and others) before binding. FormatSummaryRow then
' bolds the SUBTOTAL and TOTAL rows as the grid draws them.
Partial Public Class SaleReturnForm
    Inherits Form

    ''' <summary>
    ''' Signed round-off applied to the grand total. It is negative when the total was rounded down
    ''' and positive when rounded up, and it is zero when no rounding happened.
    ''' </summary>
    Private _roundOff As Decimal

    ''' <summary>
    ''' Picks the tax split: True gives a CGST and an SGST row per rate, False gives one IGST row
    ''' per rate.
    ''' </summary>
    Private _isIntraState As Boolean

    ''' <summary>
    ''' One shared bold font, reused by FormatSummaryRow for every cell it bolds, so no font is
    ''' created per formatting event.
    ''' </summary>
    Private ReadOnly _summaryBoldFont As New Font("Segoe UI", 10, FontStyle.Bold)

    ''' <summary>
    ''' Recomputes every total from scratch, so it can be called again after any edit without
    ''' carrying stale sums. Rows end up ordered: SUBTOTAL, tax rows sorted by rate, then CESS,
    ''' SHIPPING, TCS, ROUND OFF and TOTAL, each added only when it applies.
    ''' </summary>
    Private Sub BuildTaxSummary()
        _cgstTotal = 0
        _igstTotal = 0
        _sgstTotal = 0
        _cessTotal = 0
        _tcsAmount = 0
        _shippingCharge = 0
        _roundOff = 0

        ' Clear removes the rows but keeps the columns (Type, GSTPercent, label, Amount), which
        ' the positional Rows.Add calls below rely on.
        SummaryTable.Clear()
        ' Rates are kept as text and matched against GSTPercent as text, so "9" and "9.00" would
        ' form two separate rows.
        Dim cgstRate, sgstRate, igstRate, cessRate As String
        cgstRate = String.Empty
        sgstRate = String.Empty
        igstRate = String.Empty
        cessRate = String.Empty
        Dim rowIndex As Integer = 0

        ' Set to False when a row for the current rate already exists, and put back to True after
        ' each item so the next item is checked afresh.
        Dim isNewRate As Boolean = True

        _subTotal = 0
        For Each item As DataRow In ItemsTable.Rows
            ' CDec throws if TotalPrice does not hold numeric text.
            _subTotal += CDec(item("TotalPrice").ToString)
            If _isIntraState Then
                cgstRate = item("CGSTRate").ToString
                sgstRate = item("SGSTRate").ToString
                cessRate = item("CessRate").ToString
                ' Val returns 0 for empty or non-numeric text, so those rates add no cess. The
                ' cess joins only _cessTotal and appears later as a single CESS row, not as one
                ' row per rate.
                If Val(cessRate) > 0 Then
                    Dim cessAmount As Decimal = CDec(item("TotalPrice").ToString()) * CType(CType(cessRate, String), Decimal) / 100
                    _cessTotal += cessAmount
                End If
                ' An empty table skips the search and goes straight to adding the first CGST and
                ' SGST pair.
                If SummaryTable.Rows.Count > 0 Then
                    ' First pass only detects whether this item's CGST or SGST rate is already in
                    ' the table. The second pass does the adding, because changing rows while
                    ' searching them would mix the two steps.
                    For Each taxRow As DataRow In SummaryTable.Rows
                        If cgstRate = taxRow("GSTPercent").ToString() And taxRow("Type").ToString() = "CGST" Then
                            isNewRate = False
                        End If
                        If sgstRate = taxRow("GSTPercent").ToString() And taxRow("Type").ToString() = "SGST" Then
                            isNewRate = False
                        End If
                    Next
                    If isNewRate = False Then
                        For Each taxRow As DataRow In SummaryTable.Rows
                            If cgstRate = taxRow("GSTPercent").ToString() And taxRow("Type").ToString() = "CGST" Then

                                ' IndexOf finds the matching row's position again so its Amount
                                ' can be read and rewritten.
                                rowIndex = SummaryTable.Rows.IndexOf(taxRow)
                                ' Amount is stored as "0.00" text, so each row total is rounded
                                ' per step while _cgstTotal keeps the unrounded sum. Example: 1000
                                ' at 9% stores 90.00, then 500 at 9% adds 45 and rewrites the row
                                ' as 135.00.
                                Dim existingCgst As Decimal = SummaryTable.Rows(rowIndex)("Amount")
                                Dim cgstAmount As Decimal = CDec(item("TotalPrice").ToString()) * CType(CType(cgstRate, String), Decimal) / 100
                                _cgstTotal += cgstAmount
                                cgstAmount += existingCgst
                                SummaryTable.Rows(rowIndex)("Amount") = Format(cgstAmount, "0.00")
                            End If
                            If sgstRate = taxRow("GSTPercent").ToString() And taxRow("Type").ToString() = "SGST" Then

                                rowIndex = SummaryTable.Rows.IndexOf(taxRow)

                                Dim existingSgst As Decimal = SummaryTable.Rows(rowIndex)("Amount")

                                Dim sgstAmount As Decimal = CDec(item("TotalPrice").ToString()) * CType(CType(sgstRate, String), Decimal) / 100
                                _sgstTotal += sgstAmount
                                sgstAmount += existingSgst
                                SummaryTable.Rows(rowIndex)("Amount") = Format(sgstAmount, "0.00")
                            End If
                        Next
                    Else
                        ' No row matched, so a new CGST and SGST pair is added. An empty or
                        ' non-numeric rate text makes the Decimal conversion throw here.
                        Dim newCgst As Decimal = CDec(item("TotalPrice").ToString()) * CType(CType(cgstRate, String), Decimal) / 100
                        SummaryTable.Rows.Add("CGST", cgstRate, "Add CGST (" & cgstRate & "%)", Format(newCgst, "0.00"))
                        _cgstTotal += newCgst

                        Dim newSgst As Decimal = CDec(item("TotalPrice").ToString()) * CType(CType(sgstRate, String), Decimal) / 100
                        SummaryTable.Rows.Add("SGST", sgstRate, "Add SGST (" & sgstRate & "%)", Format(newSgst, "0.00"))
                        _sgstTotal += newSgst
                    End If
                    ' Reset so the next item starts by assuming its rate is new.
                    isNewRate = True
                Else
                    ' First item: nothing to merge into, so its pair of rows is added directly.
                    Dim firstCgst As Decimal = CDec(item("TotalPrice").ToString()) * CType(CType(cgstRate, String), Decimal) / 100
                    SummaryTable.Rows.Add("CGST", cgstRate, "Add CGST (" & cgstRate & "%)", Format(firstCgst, "0.00"))
                    _cgstTotal += firstCgst

                    Dim firstSgst As Decimal = CDec(item("TotalPrice").ToString()) * CType(CType(sgstRate, String), Decimal) / 100
                    SummaryTable.Rows.Add("SGST", sgstRate, "Add SGST (" & sgstRate & "%)", Format(firstSgst, "0.00"))
                    _sgstTotal += firstSgst
                End If
            Else
                ' Inter-state items are grouped under IGST only, and their tax accumulates in
                ' _igstTotal.
                igstRate = item("IGSTRate").ToString
                ' Same grouping as the intra-state path, but with a single IGST row per rate. Cess
                ' is still pooled into _cessTotal.
                cessRate = item("CessRate").ToString
                If Val(cessRate) > 0 Then
                    Dim igstCess As Decimal = CDec(item("TotalPrice").ToString()) * CType(CType(cessRate, String), Decimal) / 100
                    _cessTotal += igstCess
                End If
                If SummaryTable.Rows.Count > 0 Then
                    For Each taxRow As DataRow In SummaryTable.Rows
                        If igstRate = taxRow("GSTPercent").ToString() And taxRow("Type").ToString() = "IGST" Then
                            isNewRate = False
                        End If
                    Next

                    If isNewRate = False Then
                        For Each taxRow As DataRow In SummaryTable.Rows
                            If igstRate = taxRow("GSTPercent").ToString() And taxRow("Type").ToString() = "IGST" Then

                                rowIndex = SummaryTable.Rows.IndexOf(taxRow)
                                Dim existingIgst As Decimal = SummaryTable.Rows(rowIndex)("Amount")

                                Dim igstAmount As Decimal = CDec(item("TotalPrice").ToString()) * CType(CType(igstRate, String), Decimal) / 100
                                _igstTotal += igstAmount
                                igstAmount += existingIgst
                                SummaryTable.Rows(rowIndex)("Amount") = Format(igstAmount, "0.00")
                            End If
                        Next
                    Else
                        Dim newIgst As Decimal = CDec(item("TotalPrice").ToString()) * CType(CType(igstRate, String), Decimal) / 100
                        SummaryTable.Rows.Add("IGST", igstRate, "Add IGST (" & igstRate & "%)", Format(newIgst, "0.00"))
                        _igstTotal += newIgst
                    End If
                    isNewRate = True
                Else
                    Dim firstIgst As Decimal = CDec(item("TotalPrice").ToString()) * CType(CType(igstRate, String), Decimal) / 100
                    SummaryTable.Rows.Add("IGST", igstRate, "Add IGST (" & igstRate & "%)", Format(firstIgst, "0.00"))
                    _igstTotal += firstIgst
                End If
            End If

        Next

        ' Shipping is taxed only when the box is checked and the chosen tax rate is above zero.
        ' Untaxed shipping still counts toward the total below.
        If ShippingCheckBox.Checked() Then
            ' Val reads the leading number of the text, so "150abc" gives 150 and blank text gives
            ' 0.
            _shippingCharge = Val(ShippingAmountTextBox.Text)
            If Val(ShippingTaxComboBox.Text) > 0 Then
                If _isIntraState Then
                    ' The shipping rate is halved into CGST and SGST and rounded to two places; 18
                    ' becomes 9 for each half. The result joins an existing row only when that
                    ' row's GSTPercent text reads the same.
                    cgstRate = Math.Round((Val(ShippingTaxComboBox.Text) / 2), 2)
                    sgstRate = Math.Round((Val(ShippingTaxComboBox.Text) / 2), 2)
                    ' Shipping cess uses its own rate field and is pooled into _cessTotal with the
                    ' item cess.
                    cessRate = _shippingCessRate

                    If Val(cessRate) > 0 Then
                        Dim shippingCess As Decimal = _shippingCharge * CType(CType(cessRate, String), Decimal) / 100
                        _cessTotal += shippingCess
                    End If
                    ' Shipping tax merges into the item rows the same way an extra item would, so
                    ' no separate shipping-tax row appears.
                    If SummaryTable.Rows.Count > 0 Then
                        For Each taxRow As DataRow In SummaryTable.Rows
                            If cgstRate = taxRow("GSTPercent").ToString() And taxRow("Type").ToString() = "CGST" Then
                                isNewRate = False
                            End If
                            If sgstRate = taxRow("GSTPercent").ToString() And taxRow("Type").ToString() = "SGST" Then
                                isNewRate = False
                            End If
                        Next
                        If isNewRate = False Then
                            For Each taxRow As DataRow In SummaryTable.Rows
                                If cgstRate = taxRow("GSTPercent").ToString() And taxRow("Type").ToString() = "CGST" Then

                                    rowIndex = SummaryTable.Rows.IndexOf(taxRow)
                                    Dim existingShippingCgst As Decimal = SummaryTable.Rows(rowIndex)("Amount")
                                    Dim shippingCgst As Decimal = _shippingCharge * CType(CType(cgstRate, String), Decimal) / 100
                                    _cgstTotal += shippingCgst
                                    shippingCgst += existingShippingCgst
                                    SummaryTable.Rows(rowIndex)("Amount") = Format(shippingCgst, "0.00")
                                End If
                                If sgstRate = taxRow("GSTPercent").ToString() And taxRow("Type").ToString() = "SGST" Then

                                    rowIndex = SummaryTable.Rows.IndexOf(taxRow)

                                    Dim existingShippingSgst As Decimal = SummaryTable.Rows(rowIndex)("Amount")

                                    Dim shippingSgst As Decimal = _shippingCharge * CType(CType(sgstRate, String), Decimal) / 100
                                    _sgstTotal += shippingSgst
                                    shippingSgst += existingShippingSgst
                                    SummaryTable.Rows(rowIndex)("Amount") = Format(shippingSgst, "0.00")
                                End If
                            Next
                        Else
                            Dim newShippingCgst As Decimal = _shippingCharge * CType(CType(cgstRate, String), Decimal) / 100
                            SummaryTable.Rows.Add("CGST", cgstRate, "Add CGST (" & cgstRate & "%)", Format(newShippingCgst, "0.00"))
                            _cgstTotal += newShippingCgst

                            Dim newShippingSgst As Decimal = _shippingCharge * CType(CType(sgstRate, String), Decimal) / 100
                            SummaryTable.Rows.Add("SGST", sgstRate, "Add SGST (" & sgstRate & "%)", Format(newShippingSgst, "0.00"))
                            _sgstTotal += newShippingSgst
                        End If
                        isNewRate = True
                    Else
                        Dim firstShippingCgst As Decimal = _shippingCharge * CType(CType(cgstRate, String), Decimal) / 100
                        SummaryTable.Rows.Add("CGST", cgstRate, "Add CGST (" & cgstRate & "%)", Format(firstShippingCgst, "0.00"))
                        _cgstTotal += firstShippingCgst

                        Dim firstShippingSgst As Decimal = _shippingCharge * CType(CType(sgstRate, String), Decimal) / 100
                        SummaryTable.Rows.Add("SGST", sgstRate, "Add SGST (" & sgstRate & "%)", Format(firstShippingSgst, "0.00"))
                        _sgstTotal += firstShippingSgst
                    End If
                Else
                    ' Inter-state shipping takes the whole rate as IGST, converted from Val's
                    ' number to text for the rate match.
                    igstRate = Val(ShippingTaxComboBox.Text)
                    cessRate = _shippingCessRate

                    If Val(cessRate) > 0 Then
                        Dim shippingIgstCess As Decimal = _shippingCharge * CType(CType(cessRate, String), Decimal) / 100
                        _cessTotal += shippingIgstCess
                    End If
                    If SummaryTable.Rows.Count > 0 Then
                        For Each taxRow As DataRow In SummaryTable.Rows
                            If igstRate = taxRow("GSTPercent").ToString() And taxRow("Type").ToString() = "IGST" Then
                                isNewRate = False
                            End If
                        Next

                        If isNewRate = False Then
                            For Each taxRow As DataRow In SummaryTable.Rows
                                If igstRate = taxRow("GSTPercent").ToString() And taxRow("Type").ToString() = "IGST" Then

                                    rowIndex = SummaryTable.Rows.IndexOf(taxRow)
                                    Dim existingShippingIgst As Decimal = SummaryTable.Rows(rowIndex)("Amount")

                                    Dim shippingIgst As Decimal = _shippingCharge * CType(CType(igstRate, String), Decimal) / 100
                                    _igstTotal += shippingIgst
                                    shippingIgst += existingShippingIgst
                                    SummaryTable.Rows(rowIndex)("Amount") = Format(shippingIgst, "0.00")
                                End If
                            Next
                        Else
                            Dim newShippingIgst As Decimal = _shippingCharge * CType(CType(igstRate, String), Decimal) / 100
                            SummaryTable.Rows.Add("IGST", igstRate, "Add IGST (" & igstRate & "%)", Format(newShippingIgst, "0.00"))
                            _igstTotal += newShippingIgst
                        End If
                        isNewRate = True
                    Else
                        Dim firstShippingIgst As Decimal = _shippingCharge * CType(CType(igstRate, String), Decimal) / 100
                        SummaryTable.Rows.Add("IGST", igstRate, "Add IGST (" & igstRate & "%)", Format(firstShippingIgst, "0.00"))
                        _igstTotal += firstShippingIgst
                    End If

                End If

            End If
        End If

        ' Sorting happens before the fixed rows are added, so only the tax rows are ordered by
        ' rate.
        SummaryTable.DefaultView.Sort = "GSTPercent ASC"
        ' ToTable returns a new table in sorted order, and SummaryTable is replaced by it. Later
        ' Rows.Add calls therefore append after the sorted tax rows.
        SummaryTable = SummaryTable.DefaultView.ToTable()

        ' One CESS row for all rates, shown only when some cess was charged.
        If _cessTotal > 0 Then
            SummaryTable.Rows.Add("CESS", "", "Add Cess", Format(_cessTotal, "0.00"))
        End If

        ' The shipping charge row appears only when shipping is enabled and above zero. Its tax is
        ' already inside the CGST, SGST or IGST rows.
        If ShippingCheckBox.Checked() Then
            If _shippingCharge > 0 Then
                SummaryTable.Rows.Add("SHIPPING", "", "Shipping (+)", Format(_shippingCharge, "0.00"))
            End If
        End If

        ' TCS is computed only when tax display is on and a TCS entry is selected. Otherwise
        ' _tcsAmount stays at the zero set at the start.
        If Defaults.ShowTax = True Then
            If _tcs <> String.Empty Then

                ' Val makes missing or non-numeric rate text count as 0, which leads to a zero
                ' TCS.
                Dim tcsRate As Decimal = Val(BillingData.GetTcsRate(_tcs))
                Dim tcsAmount As Decimal = 0
                If tcsRate > 0 Then
                    ' The TCS base is subtotal plus each tax total rounded to two places, cess
                    ' included. It leaves out shipping and discount. Example: base 10,000 at 1%
                    ' gives 100.
                    tcsAmount = (Val(_subTotal + Decimal.Round(_cgstTotal, 2) + Decimal.Round(_sgstTotal, 2) + Decimal.Round(_igstTotal, 2) + Decimal.Round(_cessTotal, 2)) * tcsRate) / 100
                Else
                    tcsAmount = 0
                End If

                ' The "N0" format rounds TCS to whole units for both the stored amount and the
                ' shown row, so 123.46 becomes 123.
                _tcsAmount = Format(tcsAmount, "N0")
                SummaryTable.Rows.Add("TCS", "", _tcs & " (+)", Format(tcsAmount, "N0"))
            End If
        End If

        ' Tax totals are rounded to two places only here. Shipping tax is already inside them, and
        ' shipping itself is added through _shippingCharge below.
        Dim total As Decimal = _subTotal + Decimal.Round(_cgstTotal, 2) + Decimal.Round(_sgstTotal, 2) + Decimal.Round(_igstTotal, 2) + Decimal.Round(_cessTotal, 2) + Decimal.Round(_tcsAmount, 2)
        ' The discount is taken off after tax and TCS, so it does not lower the tax amounts.
        total -= _discount
        total += _shippingCharge

        ' The total is rounded to paise first, so the round-off compares against a two-place
        ' value.
        total = Decimal.Round(total, 2)

        If My.Forms.DashboardForm.RoundOffTotalBillAmount = True Then
            Dim roundedTotal As Long
            ' Decimal.Round with no mode uses banker's rounding. So 1234.50 becomes 1234 and
            ' 1235.50 becomes 1236.
            roundedTotal = Convert.ToInt64(Decimal.Round(total, 0))
            If CDec(roundedTotal) = total Then
                _grandTotal = total
            Else
                If CDec(roundedTotal) < total Then
                    SummaryTable.Rows.Add("ROUND OFF", "", "Round Off (-)", Format(total - CDec(roundedTotal), "0.00"))
                    ' Example: a total of 1234.40 rounds to 1234, adds a "Round Off (-)" row of
                    ' 0.40, and stores _roundOff as -0.40.
                    _roundOff = (total - CDec(roundedTotal)) * -1
                End If
                If CDec(roundedTotal) > total Then
                    SummaryTable.Rows.Add("ROUND OFF", "", "Round Off (+)", Format(CDec(roundedTotal) - total, "0.00"))
                    _roundOff = CDec(roundedTotal) - total
                End If
                ' The grand total becomes the whole-number value. When the total is already whole,
                ' it is kept as is and no ROUND OFF row is added.
                _grandTotal = roundedTotal
            End If
        Else
            _grandTotal = total
        End If

        ' The subtotal row is built by column position and inserted at index 0, so it sits above
        ' the sorted tax rows.
        Dim subtotalRow As DataRow = SummaryTable.NewRow()
        subtotalRow(0) = "SUBTOTAL"
        subtotalRow(1) = ""
        subtotalRow(2) = "Sub Total"
        subtotalRow(3) = Format(_subTotal, "0.00")
        SummaryTable.Rows.InsertAt(subtotalRow, 0)

        ' TOTAL is always the last row, which the scroll below relies on.
        SummaryTable.Rows.Add("TOTAL", "", "TOTAL AMOUNT", Format(_grandTotal, "0.00"))

        ' With automatic columns off, only the grid's designed columns show, bound to the table's
        ' fields.
        FormattingGridView.AutoGenerateColumns = False
        ' Column 1 uses the Indian culture for number formatting.
        FormattingGridView.Columns(1).DefaultCellStyle.FormatProvider = Globalization.CultureInfo.GetCultureInfo("en-IN")

        FormattingGridView.DataSource = SummaryTable
        FormattingGridView.ClearSelection()
        ' There are always at least the SUBTOTAL and TOTAL rows, so RowCount − 1 points at TOTAL
        ' and keeps it in view.
        FormattingGridView.FirstDisplayedScrollingRowIndex = FormattingGridView.RowCount - 1
    End Sub

    ''' <summary>
    ''' Same layout and round-off as BuildTaxSummary, but no tax, cess or TCS rows are produced.
    ''' Shipping is added untaxed.
    ''' </summary>
    Private Sub BuildSummaryWithoutTax()
        _cgstTotal = 0
        _igstTotal = 0
        _sgstTotal = 0
        _cessTotal = 0
        ' _tcsAmount is not reset here, and it plays no part in this method's total.
        _shippingCharge = 0
        _roundOff = 0

        SummaryTable.Clear()
        _subTotal = 0
        For Each item As DataRow In ItemsTable.Rows

            _subTotal += CDec(item("TotalPrice").ToString)
        Next
        If ShippingCheckBox.Checked() Then
            _shippingCharge = Val(ShippingAmountTextBox.Text)
            If _shippingCharge > 0 Then
                SummaryTable.Rows.Add("SHIPPING", "", "Shipping (+)", Format(_shippingCharge, "0.00"))
            End If
        End If

        ' The tax totals were just zeroed, so this is subtotal, minus discount, plus shipping.
        Dim total As Decimal = _subTotal + _cgstTotal + _sgstTotal + _igstTotal
        total -= _discount
        total += _shippingCharge

        total = Decimal.Round(total, 2)
        ' Round-off follows the same banker's-rounding rules as in BuildTaxSummary.
        If My.Forms.DashboardForm.RoundOffTotalBillAmount = True Then
            Dim roundedTotal As Long
            roundedTotal = Convert.ToInt64(Decimal.Round(total, 0))
            If CDec(roundedTotal) = total Then
                _grandTotal = total
            Else
                If CDec(roundedTotal) < total Then
                    SummaryTable.Rows.Add("ROUND OFF", "", "Round Off (-)", Format(total - CDec(roundedTotal), "0.00"))
                    _roundOff = (total - CDec(roundedTotal)) * -1
                End If
                If CDec(roundedTotal) > total Then
                    SummaryTable.Rows.Add("ROUND OFF", "", "Round Off (+)", Format(CDec(roundedTotal) - total, "0.00"))
                    _roundOff = CDec(roundedTotal) - total
                End If
                _grandTotal = roundedTotal
            End If
        Else
            _grandTotal = total
        End If

        Dim subtotalRow As DataRow = SummaryTable.NewRow()
        subtotalRow(0) = "SUBTOTAL"
        subtotalRow(1) = ""
        subtotalRow(2) = "Sub Total"
        subtotalRow(3) = Format(_subTotal, "0.00")
        SummaryTable.Rows.InsertAt(subtotalRow, 0)

        ' TOTAL is appended last so the scroll below lands on it.
        SummaryTable.Rows.Add("TOTAL", "", "TOTAL AMOUNT", Format(_grandTotal, "0.00"))

        FormattingGridView.AutoGenerateColumns = False
        FormattingGridView.Columns(1).DefaultCellStyle.FormatProvider = Globalization.CultureInfo.GetCultureInfo("en-IN")

        FormattingGridView.DataSource = SummaryTable
        FormattingGridView.ClearSelection()
        FormattingGridView.FirstDisplayedScrollingRowIndex = FormattingGridView.RowCount - 1


    End Sub

    ''' <summary>
    ''' Runs for each cell the grid formats. It bolds the first two cells of the SUBTOTAL and TOTAL
    ''' rows only.
    ''' </summary>
    Private Sub FormatSummaryRow(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles FormattingGridView.CellFormatting
        Dim rowType As String
        ' A negative RowIndex is a header cell and has no table row.
        If e.RowIndex >= 0 Then
            ' Grid rows past the end of the table are skipped, so the view lookup cannot go out of
            ' range.
            If e.RowIndex <= SummaryTable.Rows.Count - 1 Then
                ' The type is read through DefaultView. The table built by ToTable has no sort on
                ' its view, so view order matches grid row order.
                rowType = SummaryTable.DefaultView(e.RowIndex)("Type").ToString
                If rowType = "SUBTOTAL" Then
                    FormattingGridView.Rows(e.RowIndex).Cells(0).Style.Font = _summaryBoldFont
                    FormattingGridView.Rows(e.RowIndex).Cells(1).Style.Font = _summaryBoldFont
                End If

                If rowType = "TOTAL" Then
                    FormattingGridView.Rows(e.RowIndex).Cells(0).Style.Font = _summaryBoldFont
                    FormattingGridView.Rows(e.RowIndex).Cells(1).Style.Font = _summaryBoldFont

                End If
            End If
        End If
    End Sub

End Class
