' Builds the sale order's totals summary: it walks the item rows and the optional shipping charge,
' groups GST into one row per tax type and rate, then appends cess, shipping, round-off, discount
' and total rows and binds the result to DetailGrid. RecalculateTotals does the full GST split,
' using CGST plus SGST rows when _isSameState is set and IGST rows otherwise.
' RecalculateTotalsSimple produces the same layout without any tax rows. Both reset and refill
' _summaryTable and the form's total fields (_subTotal, the tax totals, _discountAmount,
' _roundOffAmount, _grandTotal) before rebinding the grid. HighlightTotalRows then bolds the
' SUBTOTAL and TOTAL rows as the grid formats them, relying on grid row indexes matching the
' table's row order.
Imports System.Drawing.Printing
Imports System.Globalization
Imports System.Data.SqlServerCe
Imports DevExpress.XtraEditors.Controls
Imports System.Net.Mail
Imports DevExpress.XtraEditors
Imports DevExpress.XtraCharts
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Repository

Partial Public Class SaleOrderForm
    Inherits Form

    ''' <summary>
    ''' Summary rows are stored as four values in order: a type key (CGST, SGST, IGST, CESS,
    ''' SHIPPING, ROUND OFF, SUBTOTAL, DISCOUNT, TOTAL), the rate text, a display label and the
    ''' amount as text with two decimals. RecalculateTotals replaces this reference with a sorted
    ''' copy on each run.
    ''' </summary>
    Private _summaryTable As New DataTable

    ''' <summary>
    ''' Recomputes every total from scratch on each call, so it can run after any edit without
    ''' double counting; all accumulators and the table are reset first. Row amounts are stored as
    ''' "0.00" text and read back with CDec when more tax is merged in. Each row is therefore
    ''' rounded at every addition, while _cgstTotal, _sgstTotal and _igstTotal keep full precision
    ''' until the grand total rounds them.
    ''' </summary>
    Private Sub RecalculateTotals()
        _cgstTotal = 0.0
        _igstTotal = 0.0
        _sgstTotal = 0.0
        _cessTotal = 0.0
        _discountAmount = 0.0
        _roundOffAmount = 0.0
        _summaryTable.Clear()
        Dim cgstRate = String.Empty
        Dim sgstRate = String.Empty
        Dim igstRate = String.Empty
        Dim cessRate = String.Empty
        Dim rowIndex = 0
        ' isNewRate starts True and is set back to True after each lookup pass, so every item's
        ' search starts fresh.
        Dim isNewRate = True
        _subTotal = 0.0
        For Each itemRow As DataRow In ItemsTable.Rows
            ' CDec throws on empty or non-numeric TotalPrice text, unlike Val, which the cess and
            ' shipping checks use.
            _subTotal += CDec(itemRow("TotalPrice").ToString)
            ' When _isSameState is set, tax is split into CGST and SGST rows; otherwise it
            ' goes into one IGST row per rate.
            If _isSameState Then
                cgstRate = itemRow("CGSTRate").ToString
                sgstRate = itemRow("SGSTRate").ToString
                cessRate = itemRow("CessRate").ToString

                ' Cess is not grouped by rate; it all accumulates in _cessTotal and later appears
                ' as a single CESS row. Val turns empty or non-numeric rate text into 0, so such
                ' items add no cess.
                If Val(cessRate) > 0 Then
                    Dim cessAmount = CDec(itemRow("TotalPrice").ToString) * CDec(cessRate) / 100
                    _cessTotal += cessAmount
                End If
                ' Existing tax rows are matched by exact rate text, so "9" and "9.00" would form
                ' separate rows. Example: items of 1000 and 500, both at CGST 9, give one CGST row
                ' that reads 90.00 and then 135.00.
                If _summaryTable.Rows.Count > 0 Then
                    For Each summaryRow As DataRow In _summaryTable.Rows
                        If cgstRate = summaryRow("GSTPercent").ToString And summaryRow("Type").ToString = "CGST" Then
                            isNewRate = False
                        End If
                        If sgstRate = summaryRow("GSTPercent").ToString And summaryRow("Type").ToString = "SGST" Then
                            isNewRate = False
                        End If
                    Next
                    ' A matching row was found, so this item's tax is added in place to the CGST
                    ' and SGST rows whose rate text matches.
                    If isNewRate = False Then
                        For Each taxRow As DataRow In _summaryTable.Rows
                            'add cgst
                            If cgstRate = taxRow("GSTPercent").ToString And taxRow("Type").ToString = "CGST" Then
                                rowIndex = _summaryTable.Rows.IndexOf(taxRow)
                                Dim existingAmount As Decimal = CDec(_summaryTable.Rows(rowIndex)("Amount"))
                                Dim taxAmount As Decimal = CDec(itemRow("TotalPrice").ToString) * CDec(cgstRate) / 100
                                _cgstTotal += taxAmount
                                taxAmount += existingAmount
                                _summaryTable.Rows(rowIndex)("Amount") = Format(taxAmount, "0.00")
                            End If
                            'add sgst
                            If sgstRate = taxRow("GSTPercent").ToString And taxRow("Type").ToString = "SGST" Then
                                rowIndex = _summaryTable.Rows.IndexOf(taxRow)
                                Dim existingAmount As Decimal = CDec(_summaryTable.Rows(rowIndex)("Amount"))
                                Dim taxAmount As Decimal = CDec(itemRow("TotalPrice").ToString) * CDec(sgstRate) / 100
                                _sgstTotal += taxAmount
                                taxAmount += existingAmount
                                _summaryTable.Rows(rowIndex)("Amount") = Format(taxAmount, "0.00")
                            End If
                        Next
                    Else
                        ' No row exists yet for this rate, so a CGST row and then an SGST row are
                        ' appended.
                        Dim cgstAmount As Decimal = CDec(itemRow("TotalPrice").ToString) * CDec(cgstRate) / 100
                        _summaryTable.Rows.Add(New Object() {"CGST", cgstRate, "Add CGST (" & cgstRate & "%)", Format(cgstAmount, "0.00")})
                        _cgstTotal += cgstAmount
                        Dim sgstAmount As Decimal = CDec(itemRow("TotalPrice").ToString) * CDec(sgstRate) / 100
                        _summaryTable.Rows.Add(New Object() {"SGST", sgstRate, "Add SGST (" & sgstRate & "%)", Format(sgstAmount, "0.00")})
                        _sgstTotal += sgstAmount
                    End If
                    isNewRate = True
                Else
                    ' The table is still empty, so both rows are added without a lookup.
                    Dim cgstAmount As Decimal = CDec(itemRow("TotalPrice").ToString) * CDec(cgstRate) / 100
                    _summaryTable.Rows.Add(New Object() {"CGST", cgstRate, "Add CGST (" & cgstRate & "%)", Format(cgstAmount, "0.00")})
                    _cgstTotal += cgstAmount
                    Dim sgstAmount As Decimal = CDec(itemRow("TotalPrice").ToString) * CDec(sgstRate) / 100
                    _summaryTable.Rows.Add(New Object() {"SGST", sgstRate, "Add SGST (" & sgstRate & "%)", Format(sgstAmount, "0.00")})
                    _sgstTotal += sgstAmount
                End If
            Else
                ' Inter-state items follow the same merge-or-add pattern, with a single IGST row
                ' per rate text.
                igstRate = itemRow("IGSTRate").ToString
                cessRate = itemRow("CessRate").ToString
                If Val(cessRate) > 0 Then
                    Dim cessAmount = CDec(itemRow("TotalPrice").ToString) * CDec(cessRate) / 100
                    _cessTotal += cessAmount
                End If
                If _summaryTable.Rows.Count > 0 Then
                    For Each summaryRow As DataRow In _summaryTable.Rows
                        If igstRate = summaryRow("GSTPercent").ToString And summaryRow("Type").ToString = "IGST" Then
                            isNewRate = False
                        End If
                    Next
                    If isNewRate = False Then
                        For Each taxRow As DataRow In _summaryTable.Rows
                            'add igst
                            If igstRate = taxRow("GSTPercent").ToString And taxRow("Type").ToString = "IGST" Then
                                rowIndex = _summaryTable.Rows.IndexOf(taxRow)
                                Dim existingAmount As Decimal = CDec(_summaryTable.Rows(rowIndex)("Amount"))
                                Dim taxAmount As Decimal = CDec(itemRow("TotalPrice").ToString) * CDec(igstRate) / 100
                                _igstTotal += taxAmount
                                taxAmount += existingAmount
                                _summaryTable.Rows(rowIndex)("Amount") = Format(taxAmount, "0.00")
                            End If
                        Next
                    Else
                        Dim igstAmount As Decimal = CDec(itemRow("TotalPrice").ToString) * CDec(igstRate) / 100
                        _summaryTable.Rows.Add(New Object() {"IGST", igstRate, "Add IGST (" & igstRate & "%)", Format(igstAmount, "0.00")})
                        _igstTotal += igstAmount
                    End If
                    isNewRate = True
                Else
                    Dim igstAmount As Decimal = CDec(itemRow("TotalPrice").ToString) * CDec(igstRate) / 100
                    _summaryTable.Rows.Add(New Object() {"IGST", igstRate, "Add IGST (" & igstRate & "%)", Format(igstAmount, "0.00")})
                    _igstTotal += igstAmount
                End If
            End If
        Next
        ' Shipping is taxed only when its box is checked and its tax rate is above 0. Its charge
        ' is merged into the same rate rows as the items.
        If ShippingCheckBox.Checked = True AndAlso Val(ShippingTaxBox.Text) > 0 Then
            _amount = Val(ShippingAmountTextBox.Text)
            If _isSameState Then
                ' The shipping GST rate is halved into CGST and SGST and stored as text; for
                ' example 18 becomes "9" and 5 becomes "2.5". That text must equal an item's rate
                ' text for the shipping tax to join that item's rows.
                cgstRate = Math.Round(Val(ShippingTaxBox.Text) / 2, 2)
                sgstRate = Math.Round(Val(ShippingTaxBox.Text) / 2, 2)
                ' _shippingCessRate gives the shipping cess rate, which feeds the same single cess
                ' total.
                cessRate = _shippingCessRate
                If Val(cessRate) > 0 Then
                    Dim cessAmount = CDec(_amount) * CDec(cessRate) / 100
                    _cessTotal += cessAmount
                End If
                If _summaryTable.Rows.Count > 0 Then
                    For Each summaryRow As DataRow In _summaryTable.Rows
                        If cgstRate = summaryRow("GSTPercent").ToString And summaryRow("Type").ToString = "CGST" Then
                            isNewRate = False
                        End If
                        If sgstRate = summaryRow("GSTPercent").ToString And summaryRow("Type").ToString = "SGST" Then
                            isNewRate = False
                        End If
                    Next
                    If isNewRate = False Then
                        For Each taxRow As DataRow In _summaryTable.Rows
                            'add cgst
                            If cgstRate = taxRow("GSTPercent").ToString And taxRow("Type").ToString = "CGST" Then
                                rowIndex = _summaryTable.Rows.IndexOf(taxRow)
                                Dim existingAmount As Decimal = CDec(_summaryTable.Rows(rowIndex)("Amount"))
                                Dim taxAmount As Decimal = CDec(_amount) * CDec(cgstRate) / 100
                                _cgstTotal += taxAmount
                                taxAmount += existingAmount
                                _summaryTable.Rows(rowIndex)("Amount") = Format(taxAmount, "0.00")
                            End If
                            'add sgst
                            If sgstRate = taxRow("GSTPercent").ToString And taxRow("Type").ToString = "SGST" Then
                                rowIndex = _summaryTable.Rows.IndexOf(taxRow)
                                Dim existingAmount As Decimal = CDec(_summaryTable.Rows(rowIndex)("Amount"))
                                Dim taxAmount As Decimal = CDec(_amount) * CDec(sgstRate) / 100
                                _sgstTotal += taxAmount
                                taxAmount += existingAmount
                                _summaryTable.Rows(rowIndex)("Amount") = Format(taxAmount, "0.00")
                            End If
                        Next
                    Else
                        Dim cgstAmount As Decimal = CDec(_amount) * CDec(cgstRate) / 100
                        _summaryTable.Rows.Add(New Object() {"CGST", cgstRate, "Add CGST (" & cgstRate & "%)", Format(cgstAmount, "0.00")})
                        _cgstTotal += cgstAmount
                        Dim sgstAmount As Decimal = CDec(_amount) * CDec(sgstRate) / 100
                        _summaryTable.Rows.Add(New Object() {"SGST", sgstRate, "Add SGST (" & sgstRate & "%)", Format(sgstAmount, "0.00")})
                        _sgstTotal += sgstAmount
                    End If
                    isNewRate = True
                Else
                    Dim cgstAmount As Decimal = CDec(_amount) * CDec(cgstRate) / 100
                    _summaryTable.Rows.Add(New Object() {"CGST", cgstRate, "Add CGST (" & cgstRate & "%)", Format(cgstAmount, "0.00")})
                    _cgstTotal += cgstAmount
                    Dim sgstAmount As Decimal = CDec(_amount) * CDec(sgstRate) / 100
                    _summaryTable.Rows.Add(New Object() {"SGST", sgstRate, "Add SGST (" & sgstRate & "%)", Format(sgstAmount, "0.00")})
                    _sgstTotal += sgstAmount
                End If
            Else
                ' Inter-state shipping uses the full rate as IGST; for example 18 on a shipping
                ' charge of 200 adds 36.00.
                igstRate = Val(ShippingTaxBox.Text)
                cessRate = _shippingCessRate
                If Val(cessRate) > 0 Then
                    Dim cessAmount = CDec(_amount) * CDec(cessRate) / 100
                    _cessTotal += cessAmount
                End If
                If _summaryTable.Rows.Count > 0 Then
                    For Each summaryRow As DataRow In _summaryTable.Rows
                        If igstRate = summaryRow("GSTPercent").ToString And summaryRow("Type").ToString = "IGST" Then
                            isNewRate = False
                        End If
                    Next
                    If isNewRate = False Then
                        For Each taxRow As DataRow In _summaryTable.Rows
                            'add igst
                            If igstRate = taxRow("GSTPercent").ToString And taxRow("Type").ToString = "IGST" Then
                                rowIndex = _summaryTable.Rows.IndexOf(taxRow)
                                Dim existingAmount As Decimal = CDec(_summaryTable.Rows(rowIndex)("Amount"))
                                Dim taxAmount As Decimal = CDec(_amount) * CDec(igstRate) / 100
                                _igstTotal += taxAmount
                                taxAmount += existingAmount
                                _summaryTable.Rows(rowIndex)("Amount") = Format(taxAmount, "0.00")
                            End If
                        Next
                    Else
                        Dim igstAmount As Decimal = CDec(_amount) * CDec(igstRate) / 100
                        _summaryTable.Rows.Add(New Object() {"IGST", igstRate, "Add IGST (" & igstRate & "%)", Format(igstAmount, "0.00")})
                        _igstTotal += igstAmount
                    End If
                    isNewRate = True
                Else
                    Dim igstAmount As Decimal = CDec(_amount) * CDec(igstRate) / 100
                    _summaryTable.Rows.Add(New Object() {"IGST", igstRate, "Add IGST (" & igstRate & "%)", Format(igstAmount, "0.00")})
                    _igstTotal += igstAmount
                End If
            End If
        End If
        ' Tax rows are sorted by GSTPercent before the CESS, SHIPPING, ROUND OFF, DISCOUNT and
        ' TOTAL rows are added. ToTable copies the sorted view into a new table, so those later
        ' rows land after the tax rows and the new table's row order matches its DefaultView,
        ' which HighlightTotalRows reads.
        _summaryTable.DefaultView.Sort = "GSTPercent ASC"
        _summaryTable = _summaryTable.DefaultView.ToTable
        If _cessTotal > 0 Then
            _summaryTable.Rows.Add(New Object() {"CESS", "", "Add Cess", Format(_cessTotal, "0.00")})
        End If
        If ShippingCheckBox.Checked = True AndAlso _amount > 0 Then
            _summaryTable.Rows.Add(New Object() {"SHIPPING", "", "Shipping (+)", Format(_amount, "0.00")})
        End If
        ' Each tax total is rounded to two decimals on its own before being added to the subtotal.
        ' Example: a subtotal of 1500 with CGST and SGST of 135 each gives 1770.
        Dim total As Decimal = _subTotal + Decimal.Round(_cgstTotal, 2) + Decimal.Round(_sgstTotal, 2) + Decimal.Round(_igstTotal, 2) + Decimal.Round(_cessTotal, 2)
        ' A percentage discount is taken on the tax-inclusive total. A positive fixed amount is
        ' checked second and replaces it. Example: 10% of 1770 is 177.
        If Val(DiscountAllTextBox.Text) > 0 Then
            _discountAmount = ((total * Val(DiscountAllTextBox.Text)) / 100)
        End If
        If Val(DiscountAllAmountTextBox.Text) > 0 Then
            _discountAmount = Val(DiscountAllAmountTextBox.Text)
        End If
        total = total - _discountAmount
        ' Shipping is added after the discount, so the percentage never applies to it. Continuing
        ' the example with shipping of 100: 1770 - 177 + 100 = 1693.
        total = total + _amount
        total = Decimal.Round(total, 2)
        ' When the dashboard's round-off setting is on, the total is rounded to a whole number
        ' with Decimal.Round, which sends a .50 midpoint to the even neighbour (1234.50 becomes
        ' 1234, 1235.50 becomes 1236).
        If My.Forms.DashboardForm.RoundOffTotalBillAmount Then
            Dim roundedTotal As Int64 = CLng(Decimal.Round(total, 0))
            If CDec(roundedTotal) = total Then
                _grandTotal = total
            ElseIf CDec(roundedTotal) < total Then
                ' Example: 1234.30 rounds to 1234, so a Round Off (-) row of 0.30 is added and
                ' _grandTotal is 1234.
                _summaryTable.Rows.Add(New Object() {"ROUND OFF", "", "Round Off (-)", Format(total - CDec(roundedTotal), "0.00")})
                ' _roundOffAmount holds the signed adjustment: negative when the total is rounded
                ' down, positive when it is rounded up.
                _roundOffAmount = (total - CDec(roundedTotal)) * -1
                _grandTotal = roundedTotal
            ElseIf CDec(roundedTotal) > total Then
                ' Example: 1234.56 rounds to 1235, which gives a Round Off (+) row of 0.44 and a
                ' _roundOffAmount of 0.44.
                _summaryTable.Rows.Add(New Object() {"ROUND OFF", "", "Round Off (+)", Format(CDec(roundedTotal) - total, "0.00")})
                _roundOffAmount = CDec(roundedTotal) - total
                _grandTotal = roundedTotal
            End If
        Else
            _grandTotal = total
        End If

        ' SUBTOTAL is inserted at index 0 after the other rows exist, so it always heads the grid.
        ' The final order is subtotal, tax rows, cess, shipping, round off, discount and total.
        Dim subTotalRow As DataRow = _summaryTable.NewRow
        subTotalRow(0) = "SUBTOTAL"
        subTotalRow(1) = ""
        subTotalRow(2) = "Sub Total"
        subTotalRow(3) = Format(_subTotal, "0.00")
        _summaryTable.Rows.InsertAt(subTotalRow, 0)
        If _discountAmount > 0 Then
            _summaryTable.Rows.Add(New Object() {"DISCOUNT", "", "Discount (-)", Format(_discountAmount, "0.00")})
        End If
        _summaryTable.Rows.Add(New Object() {"TOTAL", "", "TOTAL AMOUNT", Format(_grandTotal, "0.00")})
        ' With AutoGenerateColumns off, only the grid's own columns are shown; column 1 formats
        ' numbers with the en-IN culture.
        DetailGrid.AutoGenerateColumns = False
        DetailGrid.Columns(1).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        DetailGrid.DataSource = _summaryTable
        DetailGrid.ClearSelection()
        ' Scrolls the grid so its last row, TOTAL, is in view.
        DetailGrid.FirstDisplayedScrollingRowIndex = DetailGrid.RowCount - 1
    End Sub

    ''' <summary>
    ''' Uses the same layout as RecalculateTotals for orders without GST: the tax totals stay at 0,
    ''' no tax or cess rows are built and the table is not re-sorted. Here the shipping amount is
    ''' read whenever its box is checked, and the percentage discount is taken on _subTotal alone.
    ''' Example: a subtotal of 1000 with a 5% discount and shipping of 50 gives 1000 - 50 + 50 =
    ''' 1000.
    ''' </summary>
    Private Sub RecalculateTotalsSimple()
        _cgstTotal = 0.0
        _igstTotal = 0.0
        _sgstTotal = 0.0
        _cessTotal = 0.0
        _discountAmount = 0.0
        _roundOffAmount = 0.0
        _summaryTable.Clear()
        _subTotal = 0.0
        For Each itemRow As DataRow In ItemsTable.Rows
            _subTotal += CDec(itemRow("TotalPrice").ToString)
        Next
        If ShippingCheckBox.Checked = True Then
            _amount = Val(ShippingAmountTextBox.Text)
            If _amount > 0 Then
                _summaryTable.Rows.Add(New Object() {"SHIPPING", "", "Shipping (+)", Format(_amount, "0.00")})
            End If
        End If
        ' The tax totals were just reset to 0, so total starts equal to _subTotal.
        Dim total As Decimal = _subTotal + _cgstTotal + _sgstTotal + _igstTotal
        If Val(DiscountAllTextBox.Text) > 0 Then
            _discountAmount = ((_subTotal * Val(DiscountAllTextBox.Text)) / 100)
        End If
        If Val(DiscountAllAmountTextBox.Text) > 0 Then
            _discountAmount = Val(DiscountAllAmountTextBox.Text)
        End If
        total = total - _discountAmount
        total = total + _amount
        total = Decimal.Round(total, 2)
        ' Round-off works as in RecalculateTotals: a Round Off row and a signed _roundOffAmount
        ' are added only when the total has a fractional part.
        If My.Forms.DashboardForm.RoundOffTotalBillAmount Then
            Dim roundedTotal As Int64 = CLng(Decimal.Round(total, 0))
            If CDec(roundedTotal) = total Then
                _grandTotal = total
            ElseIf CDec(roundedTotal) < total Then
                _summaryTable.Rows.Add(New Object() {"ROUND OFF", "", "Round Off (-)", Format(total - CDec(roundedTotal), "0.00")})
                _roundOffAmount = (total - CDec(roundedTotal)) * -1
                _grandTotal = roundedTotal
            ElseIf CDec(roundedTotal) > total Then
                _summaryTable.Rows.Add(New Object() {"ROUND OFF", "", "Round Off (+)", Format(CDec(roundedTotal) - total, "0.00")})
                _roundOffAmount = CDec(roundedTotal) - total
                _grandTotal = roundedTotal
            End If
        Else
            _grandTotal = total
        End If

        ' Inserted last at index 0, so SUBTOTAL heads the grid above shipping, round off, discount
        ' and total.
        Dim subTotalRow As DataRow = _summaryTable.NewRow
        subTotalRow(0) = "SUBTOTAL"
        subTotalRow(1) = ""
        subTotalRow(2) = "Sub Total"
        subTotalRow(3) = Format(_subTotal, "0.00")
        _summaryTable.Rows.InsertAt(subTotalRow, 0)
        If _discountAmount > 0 Then
            _summaryTable.Rows.Add(New Object() {"DISCOUNT", "", "Discount (-)", Format(_discountAmount, "0.00")})
        End If
        _summaryTable.Rows.Add(New Object() {"TOTAL", "", "TOTAL AMOUNT", Format(_grandTotal, "0.00")})
        DetailGrid.AutoGenerateColumns = False
        DetailGrid.Columns(1).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        DetailGrid.DataSource = _summaryTable
        DetailGrid.ClearSelection()
        DetailGrid.FirstDisplayedScrollingRowIndex = DetailGrid.RowCount - 1
    End Sub

    ''' <summary>
    ''' Runs for each cell the grid formats. It looks up the row's Type in _summaryTable's
    ''' DefaultView by grid row index, which assumes the grid shows rows in the table's order.
    ''' SUBTOTAL and TOTAL rows get bold Segoe UI 10 in the first two columns.
    ''' </summary>
    Private Sub HighlightTotalRows(ByVal sender As Object, ByVal e As DataGridViewCellFormattingEventArgs) Handles DetailGrid.CellFormatting
        ' Skips header cells, whose row index is -1, and any grid row beyond the table's rows.
        If e.RowIndex >= 0 AndAlso e.RowIndex <= _summaryTable.Rows.Count - 1 Then
            Dim rowType = _summaryTable.DefaultView.Item(e.RowIndex)("Type").ToString
            If rowType = "SUBTOTAL" Then
                DetailGrid.Rows(e.RowIndex).Cells(0).Style.Font = New System.Drawing.Font("Segoe UI", 10, System.Drawing.FontStyle.Bold)
                DetailGrid.Rows(e.RowIndex).Cells(1).Style.Font = New System.Drawing.Font("Segoe UI", 10, System.Drawing.FontStyle.Bold)
            End If
            If rowType = "TOTAL" Then
                DetailGrid.Rows(e.RowIndex).Cells(0).Style.Font = New System.Drawing.Font("Segoe UI", 10, System.Drawing.FontStyle.Bold)
                DetailGrid.Rows(e.RowIndex).Cells(1).Style.Font = New System.Drawing.Font("Segoe UI", 10, System.Drawing.FontStyle.Bold)
            End If
        End If
    End Sub
End Class
