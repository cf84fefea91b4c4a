' Builds the quotation's summary grid from the item rows in dtItems. It totals item prices, works
' out GST per rate (split into CGST and SGST for a local state, a single IGST otherwise), adds
' cess, shipping, a discount and an optional whole-number round-off, and writes each as a row of
' taxSummaryTable with columns Type, GSTPercent, label and Amount. BuildTaxSummary and
' BuildSummaryWithoutTax each reset the shared total fields, refill the table, set GrandTotal and
' bind the table to SecondaryGrid, so each call rebuilds the summary from scratch.
' FormatSummaryRows then reads the Type column of that table by grid row index to bold the
' SUBTOTAL and TOTAL rows.
Imports System.Globalization

Partial Public Class QuotationForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sum of every item's TotalPrice before tax, discount or shipping, shown as the first summary
    ''' row.
    ''' </summary>
    Dim SubTotal As Decimal
    Dim DiscountAmount As Decimal
    ''' <summary>
    ''' Read from TxtShippingAmt and added after the discount is taken off, so shipping is never
    ''' discounted.
    ''' </summary>
    Dim ShippingAmount As Decimal
    ''' <summary>
    ''' Signed adjustment from rounding to a whole number: negative when the total was rounded down,
    ''' positive when rounded up, zero when no rounding was needed.
    ''' </summary>
    Dim RoundOffAmount As Decimal
    ''' <summary>
    ''' The tax totals are summed unrounded and are rounded to two places only when added into the
    ''' grand total, whereas the per-rate grid rows are rounded at every step.
    ''' </summary>
    Dim CgstAmount As Decimal
    Dim SgstAmount As Decimal
    Dim IgstAmount As Decimal
    ''' <summary>
    ''' Cess is summed across all items and shipping into one CESS row rather than one row per rate.
    ''' </summary>
    Dim CessAmount As Decimal

    ''' <summary>
    ''' Rebuilds the taxed summary in stages: per-item tax rows merged by rate, shipping tax merged
    ''' into the same rows, a sort on GSTPercent, then the fixed rows for cess, shipping, round off,
    ''' subtotal, discount and total placed around the sorted tax rows.
    ''' </summary>
    Private Sub BuildTaxSummary()
        ' These fields outlive each call, so the tax, discount, round-off and subtotal totals
        ' are zeroed before they are added up again.
        CgstAmount = 0.00
        IgstAmount = 0.00
        SgstAmount = 0.00
        CessAmount = 0.00
        DiscountAmount = 0.00
        RoundOffAmount = 0.00
        ' Clear drops the rows but keeps the columns, so the positional Rows.Add calls below still
        ' line up as Type, GSTPercent, label and Amount.
        taxSummaryTable.Clear()
        ' Rates are held as the text of their source cells and rows are matched on that exact
        ' text, so "9" and "9.00" count as different rates and get separate rows.
        Dim cgstRate, sgstRate, igstRate, cessRate As String
        cgstRate = String.Empty
        sgstRate = String.Empty
        igstRate = String.Empty
        cessRate = String.Empty
        Dim rowIndex As Integer = 0
        ' Flags that no summary row yet exists for the current rate; the lookups below turn it
        ' False.
        Dim isNewRate As Boolean = True
        SubTotal = 0.00

        For Each itemRow As DataRow In dtItems.Rows
            ' TotalPrice must be numeric text because CDec is applied without a Val guard; the
            ' same holds for the CGST, SGST and IGST rate cells used below.
            SubTotal += CDec(itemRow.Item("TotalPrice").ToString)
            ' A local-state quote splits tax into CGST and SGST rows; otherwise one IGST row per
            ' rate is used.
            If _isLocalState = True Then
                cgstRate = itemRow.Item("CGSTRate").ToString
                sgstRate = itemRow.Item("SGSTRate").ToString
                cessRate = itemRow.Item("CessRate").ToString

                ' Val turns an empty or non-numeric cess cell into 0, so items without cess are
                ' skipped; cess is only summed here and gets no row of its own yet.
                If Val(cessRate) > 0.00 Then
                    ' For a TotalPrice of 1000 and a cess rate of 5, this adds 50.
                    Dim cessValue As Decimal = CDec(itemRow.Item("TotalPrice").ToString) * CDec(cessRate) / 100
                    CessAmount += cessValue
                End If

                ' With an empty table there is nothing to merge into, so the else branch adds a
                ' CGST and an SGST row straight away.
                If taxSummaryTable.Rows.Count > 0 Then
                    For Each summaryRow As DataRow In taxSummaryTable.Rows
                        ' A match on either the CGST rate or the SGST rate marks the rate as
                        ' existing; the update loop then changes only rows whose type and rate
                        ' both match and adds no new rows.
                        If cgstRate = summaryRow.Item("GSTPercent").ToString And summaryRow.Item("Type").ToString = "CGST" Then
                            isNewRate = False
                        End If
                        If sgstRate = summaryRow.Item("GSTPercent").ToString And summaryRow.Item("Type").ToString = "SGST" Then
                            isNewRate = False
                        End If
                    Next

                    If isNewRate = False Then
                        For Each summaryRow As DataRow In taxSummaryTable.Rows
                            If cgstRate = summaryRow.Item("GSTPercent").ToString And summaryRow.Item("Type").ToString = "CGST" Then
                                rowIndex = taxSummaryTable.Rows.IndexOf(summaryRow)
                                ' The row's Amount was written as "0.00" text, so it is read back
                                ' already rounded: two items of 333.33 at 9% each add 29.9997 to
                                ' CgstAmount, but the row shows 30.00 after the first and 60.00
                                ' after the second.
                                Dim existingAmount As Decimal = CDec(taxSummaryTable.Rows(rowIndex).Item("Amount"))
                                Dim taxValue As Decimal = CDec(itemRow.Item("TotalPrice").ToString) * CDec(cgstRate) / 100
                                CgstAmount += taxValue
                                taxValue = taxValue + existingAmount
                                taxSummaryTable.Rows(rowIndex).Item("Amount") = Format(taxValue, "0.00")
                            End If

                            If sgstRate = summaryRow.Item("GSTPercent").ToString And summaryRow.Item("Type").ToString = "SGST" Then
                                rowIndex = taxSummaryTable.Rows.IndexOf(summaryRow)
                                Dim existingAmount As Decimal = CDec(taxSummaryTable.Rows(rowIndex).Item("Amount"))
                                Dim taxValue As Decimal = CDec(itemRow.Item("TotalPrice").ToString) * CDec(sgstRate) / 100
                                SgstAmount += taxValue
                                taxValue = taxValue + existingAmount
                                taxSummaryTable.Rows(rowIndex).Item("Amount") = Format(taxValue, "0.00")
                            End If
                        Next
                    Else
                        ' Neither rate has a row yet, so both rows are added with labels built
                        ' from the raw rate text; 1000 at rate "9" gives a row "Add CGST (9%)"
                        ' with 90.00.
                        Dim cgstValue As Decimal = CDec(itemRow.Item("TotalPrice").ToString) * CDec(cgstRate) / 100
                        taxSummaryTable.Rows.Add("CGST", cgstRate, "Add CGST (" + cgstRate + "%)", Format(cgstValue, "0.00"))
                        CgstAmount += cgstValue

                        Dim sgstValue As Decimal = CDec(itemRow.Item("TotalPrice").ToString) * CDec(sgstRate) / 100
                        taxSummaryTable.Rows.Add("SGST", sgstRate, "Add SGST (" + sgstRate + "%)", Format(sgstValue, "0.00"))
                        SgstAmount += sgstValue
                    End If
                    ' Reset for the next item; without it, one match would send every later item
                    ' down the update path.
                    isNewRate = True
                Else
                    Dim cgstValue As Decimal = CDec(itemRow.Item("TotalPrice").ToString) * CDec(cgstRate) / 100
                    taxSummaryTable.Rows.Add("CGST", cgstRate, "Add CGST (" + cgstRate + "%)", Format(cgstValue, "0.00"))
                    CgstAmount += cgstValue

                    Dim sgstValue As Decimal = CDec(itemRow.Item("TotalPrice").ToString) * CDec(sgstRate) / 100
                    taxSummaryTable.Rows.Add("SGST", sgstRate, "Add SGST (" + sgstRate + "%)", Format(sgstValue, "0.00"))
                    SgstAmount += sgstValue
                End If
            Else
                ' Mirrors the local path but looks up only rows typed IGST.
                igstRate = itemRow.Item("IGSTRate").ToString
                cessRate = itemRow.Item("CessRate").ToString

                If Val(cessRate) > 0.00 Then
                    Dim cessValue As Decimal = CDec(itemRow.Item("TotalPrice").ToString) * CDec(cessRate) / 100
                    CessAmount += cessValue
                End If

                If taxSummaryTable.Rows.Count > 0 Then
                    For Each summaryRow As DataRow In taxSummaryTable.Rows
                        If igstRate = summaryRow.Item("GSTPercent").ToString And summaryRow.Item("Type").ToString = "IGST" Then
                            isNewRate = False
                        End If
                    Next

                    If isNewRate = False Then
                        For Each summaryRow As DataRow In taxSummaryTable.Rows
                            If igstRate = summaryRow.Item("GSTPercent").ToString And summaryRow.Item("Type").ToString = "IGST" Then
                                rowIndex = taxSummaryTable.Rows.IndexOf(summaryRow)
                                Dim existingAmount As Decimal = CDec(taxSummaryTable.Rows(rowIndex).Item("Amount"))
                                Dim igstValue As Decimal = CDec(itemRow.Item("TotalPrice").ToString) * CDec(igstRate) / 100
                                IgstAmount += igstValue
                                igstValue = igstValue + existingAmount
                                taxSummaryTable.Rows(rowIndex).Item("Amount") = Format(igstValue, "0.00")
                            End If
                        Next
                    Else
                        Dim igstValue As Decimal = CDec(itemRow.Item("TotalPrice").ToString) * CDec(igstRate) / 100
                        taxSummaryTable.Rows.Add("IGST", igstRate, "Add IGST (" + igstRate + "%)", Format(igstValue, "0.00"))
                        IgstAmount += igstValue
                    End If
                    isNewRate = True
                Else
                    Dim igstValue As Decimal = CDec(itemRow.Item("TotalPrice").ToString) * CDec(igstRate) / 100
                    taxSummaryTable.Rows.Add("IGST", igstRate, "Add IGST (" + igstRate + "%)", Format(igstValue, "0.00"))
                    IgstAmount += igstValue
                End If
            End If
        Next

        ' Shipping is taxed only when shipping is ticked and the shipping tax combo holds a
        ' positive rate; the shipping amount then joins the same rate rows as the items.
        If ChkShipping.Checked = True Then
            If Val(ShippingTaxCombo.Text) > 0.00 Then
                ShippingAmount = Val(TxtShippingAmt.Text)
                If _isLocalState = True Then
                    ' The combo holds the full GST rate, halved for each of CGST and SGST and
                    ' stored as text by implicit conversion: 18 becomes "9" and 5 becomes "2.5",
                    ' which must equal an item's rate text exactly to merge with its row.
                    cgstRate = Math.Round(Val(ShippingTaxCombo.Text) / 2.0, 2)
                    sgstRate = Math.Round(Val(ShippingTaxCombo.Text) / 2.0, 2)
                    ' Shipping cess takes its rate from VariableDefaultDiscount, not from any
                    ' item.
                    cessRate = VariableDefaultDiscount

                    If Val(cessRate) > 0.00 Then
                        Dim cessValue As Decimal = ShippingAmount * CDec(cessRate) / 100
                        CessAmount += cessValue
                    End If

                    If taxSummaryTable.Rows.Count > 0 Then
                        For Each summaryRow As DataRow In taxSummaryTable.Rows
                            If cgstRate = summaryRow.Item("GSTPercent").ToString And summaryRow.Item("Type").ToString = "CGST" Then
                                isNewRate = False
                            End If
                            If sgstRate = summaryRow.Item("GSTPercent").ToString And summaryRow.Item("Type").ToString = "SGST" Then
                                isNewRate = False
                            End If
                        Next

                        If isNewRate = False Then
                            For Each summaryRow As DataRow In taxSummaryTable.Rows
                                If cgstRate = summaryRow.Item("GSTPercent").ToString And summaryRow.Item("Type").ToString = "CGST" Then
                                    rowIndex = taxSummaryTable.Rows.IndexOf(summaryRow)
                                    Dim existingAmount As Decimal = CDec(taxSummaryTable.Rows(rowIndex).Item("Amount"))
                                    Dim taxValue As Decimal = ShippingAmount * CDec(cgstRate) / 100
                                    CgstAmount += taxValue
                                    taxValue = taxValue + existingAmount
                                    taxSummaryTable.Rows(rowIndex).Item("Amount") = Format(taxValue, "0.00")
                                End If

                                If sgstRate = summaryRow.Item("GSTPercent").ToString And summaryRow.Item("Type").ToString = "SGST" Then
                                    rowIndex = taxSummaryTable.Rows.IndexOf(summaryRow)
                                    Dim existingAmount As Decimal = CDec(taxSummaryTable.Rows(rowIndex).Item("Amount"))
                                    Dim taxValue As Decimal = ShippingAmount * CDec(sgstRate) / 100
                                    SgstAmount += taxValue
                                    taxValue = taxValue + existingAmount
                                    taxSummaryTable.Rows(rowIndex).Item("Amount") = Format(taxValue, "0.00")
                                End If
                            Next
                        Else
                            Dim cgstValue As Decimal = ShippingAmount * CDec(cgstRate) / 100
                            taxSummaryTable.Rows.Add("CGST", cgstRate, "Add CGST (" + cgstRate + "%)", Format(cgstValue, "0.00"))
                            CgstAmount += cgstValue

                            Dim sgstValue As Decimal = ShippingAmount * CDec(sgstRate) / 100
                            taxSummaryTable.Rows.Add("SGST", sgstRate, "Add SGST (" + sgstRate + "%)", Format(sgstValue, "0.00"))
                            SgstAmount += sgstValue
                        End If
                        isNewRate = True
                    Else
                        Dim cgstValue As Decimal = ShippingAmount * CDec(cgstRate) / 100
                        taxSummaryTable.Rows.Add("CGST", cgstRate, "Add CGST (" + cgstRate + "%)", Format(cgstValue, "0.00"))
                        CgstAmount += cgstValue

                        Dim sgstValue As Decimal = ShippingAmount * CDec(sgstRate) / 100
                        taxSummaryTable.Rows.Add("SGST", sgstRate, "Add SGST (" + sgstRate + "%)", Format(sgstValue, "0.00"))
                        SgstAmount += sgstValue
                    End If
                Else
                    ' The full combo rate becomes the IGST rate text, e.g. 18 becomes "18".
                    igstRate = Val(ShippingTaxCombo.Text)
                    cessRate = VariableDefaultDiscount

                    If Val(cessRate) > 0.00 Then
                        Dim cessValue As Decimal = ShippingAmount * CDec(cessRate) / 100
                        CessAmount += cessValue
                    End If

                    If taxSummaryTable.Rows.Count > 0 Then
                        For Each summaryRow As DataRow In taxSummaryTable.Rows
                            If igstRate = summaryRow.Item("GSTPercent").ToString And summaryRow.Item("Type").ToString = "IGST" Then
                                isNewRate = False
                            End If
                        Next

                        If isNewRate = False Then
                            For Each summaryRow As DataRow In taxSummaryTable.Rows
                                If igstRate = summaryRow.Item("GSTPercent").ToString And summaryRow.Item("Type").ToString = "IGST" Then
                                    rowIndex = taxSummaryTable.Rows.IndexOf(summaryRow)
                                    Dim existingAmount As Decimal = CDec(taxSummaryTable.Rows(rowIndex).Item("Amount"))
                                    Dim igstValue As Decimal = ShippingAmount * CDec(igstRate) / 100
                                    IgstAmount += igstValue
                                    igstValue = igstValue + existingAmount
                                    taxSummaryTable.Rows(rowIndex).Item("Amount") = Format(igstValue, "0.00")
                                End If
                            Next
                        Else
                            Dim igstValue As Decimal = ShippingAmount * CDec(igstRate) / 100
                            taxSummaryTable.Rows.Add("IGST", igstRate, "Add IGST (" + igstRate + "%)", Format(igstValue, "0.00"))
                            IgstAmount += igstValue
                        End If
                        isNewRate = True
                    Else
                        Dim igstValue As Decimal = ShippingAmount * CDec(igstRate) / 100
                        taxSummaryTable.Rows.Add("IGST", igstRate, "Add IGST (" + igstRate + "%)", Format(igstValue, "0.00"))
                        IgstAmount += igstValue
                    End If
                End If
            End If
        End If

        'Ordering Rows by GSTPercent in ASC Order
        taxSummaryTable.DefaultView.Sort = "GSTPercent ASC"
        ' ToTable copies the sorted rows into a new table that replaces the field, so rows added
        ' from here on keep insertion order and the new table's default view, which the bound grid
        ' and FormatSummaryRows read, carries no sort.
        taxSummaryTable = taxSummaryTable.DefaultView.ToTable

        If CessAmount > 0.00 Then
            ' The single cess row lands below all the sorted tax rows, with an empty GSTPercent.
            taxSummaryTable.Rows.Add("CESS", "", "Add Cess", Format(CessAmount, "0.00"))
        End If

        If ChkShipping.Checked = True Then
            ' The shipping row appears only when shipping is ticked and positive, placed after the
            ' tax and cess rows.
            If ShippingAmount > 0.00 Then
                taxSummaryTable.Rows.Add("SHIPPING", "", "Shipping (+)", Format(ShippingAmount, "0.00"))
            End If
        End If

        ' Each tax total is rounded to two places before summing; a subtotal of 1000 with CGST 90
        ' and SGST 90 gives 1180.
        Dim rtn As Decimal = SubTotal + Math.Round(CgstAmount, 2) + Math.Round(SgstAmount, 2) + Math.Round(IgstAmount, 2) + Math.Round(CessAmount, 2)

        If Val(DiscountAllBox.Text) > 0.00 Then
            ' The percentage is taken on the taxed amount, not the bare subtotal: 10% of 1180 is
            ' 118.
            DiscountAmount = (rtn) * Val(DiscountAllBox.Text) / 100
        End If

        ' Checked second, so a positive flat amount replaces any percentage discount computed
        ' above.
        If Val(DiscountAllAmountBox.Text) > 0.00 Then
            DiscountAmount = Val(DiscountAllAmountBox.Text)
        End If

        ' With the numbers above and shipping of 50, this gives 1180 - 118 + 50 = 1112.00.
        rtn = rtn - DiscountAmount
        rtn = rtn + ShippingAmount
        rtn = CDec(Math.Round(rtn, 2))

        ' When the dashboard's round-off option is on, the total moves to the nearest whole number
        ' and the difference gets its own row.
        If My.Forms.DashboardForm.RoundOffTotalBillAmount = True Then
            ' Math.Round on a Decimal rounds a half to the even neighbour, so 1112.50 becomes 1112
            ' while 1113.50 becomes 1114.
            Dim roundedTotal As Int64 = Math.Round(rtn, 0)
            If CDec(roundedTotal) = rtn Then
                GrandTotal = rtn
            Else
                ' E.g. 1062.40 rounds down to 1062: the row shows 0.40 labelled (-) and
                ' RoundOffAmount is -0.40.
                If CDec(roundedTotal) < rtn Then
                    taxSummaryTable.Rows.Add("ROUND OFF", "", "Round Off (-)", Format(rtn - CDec(roundedTotal), "0.00"))
                    RoundOffAmount = (rtn - CDec(roundedTotal)) * -1
                End If
                ' E.g. 1062.60 rounds up to 1063: the row shows 0.40 labelled (+) and
                ' RoundOffAmount is 0.40.
                If CDec(roundedTotal) > rtn Then
                    taxSummaryTable.Rows.Add("ROUND OFF", "", "Round Off (+)", Format(CDec(roundedTotal) - rtn, "0.00"))
                    RoundOffAmount = CDec(roundedTotal) - rtn
                End If
                GrandTotal = CDec(roundedTotal)
            End If
        Else
            GrandTotal = rtn
        End If

        Dim subTotalRow As DataRow = taxSummaryTable.NewRow
        subTotalRow(0) = "SUBTOTAL"
        subTotalRow(1) = ""
        subTotalRow(2) = "Sub Total"
        subTotalRow(3) = Format(SubTotal, "0.00")
        ' SUBTOTAL is inserted at index 0 after the sort, putting it above the tax rows; because
        ' the round-off row was added earlier, it appears before the discount row.
        taxSummaryTable.Rows.InsertAt(subTotalRow, 0)

        If DiscountAmount > 0.00 Then
            taxSummaryTable.Rows.Add("DISCOUNT", "", "Discount (-)", Format(DiscountAmount, "0.00"))
        End If

        ' TOTAL is appended after every other row, so it always ends the table.
        taxSummaryTable.Rows.Add("TOTAL", "", "TOTAL AMOUNT", Format(GrandTotal, "0.00"))

        ' Column generation is off so the grid keeps its predefined columns instead of adding one
        ' per table column.
        SecondaryGrid.AutoGenerateColumns = False

        ' Only the grid's second column gets the en-IN culture as its format provider.
        SecondaryGrid.Columns(1).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        SecondaryGrid.DataSource = taxSummaryTable

        SecondaryGrid.ClearSelection()
        ' Scrolls to the last grid row so the bottom of the summary is in view; SUBTOTAL and TOTAL
        ' are always added, so RowCount - 1 is not negative.
        SecondaryGrid.FirstDisplayedScrollingRowIndex = SecondaryGrid.RowCount - 1
    End Sub

    ''' <summary>
    ''' Builds the same summary with no tax rows: only subtotal, shipping, round off, discount and
    ''' total, with every tax and cess total left at zero.
    ''' </summary>
    Private Sub BuildSummaryWithoutTax()
        CgstAmount = 0.00
        IgstAmount = 0.00
        SgstAmount = 0.00
        CessAmount = 0.00
        DiscountAmount = 0.00
        RoundOffAmount = 0.00
        taxSummaryTable.Clear()
        SubTotal = 0.00

        For Each itemRow As DataRow In dtItems.Rows
            SubTotal += CDec(itemRow.Item("TotalPrice").ToString)
        Next

        If ChkShipping.Checked = True Then
            ' Unlike the taxed build, shipping is read whenever the box is ticked, with no
            ' shipping tax rate needed.
            ShippingAmount = Val(TxtShippingAmt.Text)
            If ShippingAmount > 0.00 Then
                ' No sort is applied here, so the rows end up as SUBTOTAL, SHIPPING, ROUND OFF,
                ' DISCOUNT and TOTAL.
                taxSummaryTable.Rows.Add("SHIPPING", "", "Shipping (+)", Format(ShippingAmount, "0.00"))
            End If
        End If

        ' The tax fields were zeroed above, so this equals SubTotal.
        Dim rtn As Decimal = SubTotal + CgstAmount + SgstAmount + IgstAmount

        If Val(DiscountAllBox.Text) > 0.00 Then
            ' The percentage applies to SubTotal, which here equals the untaxed total, so 10% of
            ' 1000 is 100.
            DiscountAmount = SubTotal * Val(DiscountAllBox.Text) / 100
        End If

        If Val(DiscountAllAmountBox.Text) > 0.00 Then
            DiscountAmount = Val(DiscountAllAmountBox.Text)
        End If

        rtn = rtn - DiscountAmount
        rtn = rtn + ShippingAmount
        rtn = CDec(Math.Round(rtn, 2))

        ' Same round-off rules and worked cases as in BuildTaxSummary.
        If My.Forms.DashboardForm.RoundOffTotalBillAmount = True Then
            Dim roundedTotal As Int64 = Math.Round(rtn, 0)
            If CDec(roundedTotal) = rtn Then
                GrandTotal = rtn
            Else
                If CDec(roundedTotal) < rtn Then
                    taxSummaryTable.Rows.Add("ROUND OFF", "", "Round Off (-)", Format(rtn - CDec(roundedTotal), "0.00"))
                    RoundOffAmount = (rtn - CDec(roundedTotal)) * -1
                End If
                If CDec(roundedTotal) > rtn Then
                    taxSummaryTable.Rows.Add("ROUND OFF", "", "Round Off (+)", Format(CDec(roundedTotal) - rtn, "0.00"))
                    RoundOffAmount = CDec(roundedTotal) - rtn
                End If
                GrandTotal = CDec(roundedTotal)
            End If
        Else
            GrandTotal = rtn
        End If

        Dim subTotalRow As DataRow = taxSummaryTable.NewRow
        subTotalRow(0) = "SUBTOTAL"
        subTotalRow(1) = ""
        subTotalRow(2) = "Sub Total"
        subTotalRow(3) = Format(SubTotal, "0.00")
        taxSummaryTable.Rows.InsertAt(subTotalRow, 0)


        If DiscountAmount > 0.00 Then
            taxSummaryTable.Rows.Add("DISCOUNT", "", "Discount (-)", Format(DiscountAmount, "0.00"))
        End If

        taxSummaryTable.Rows.Add("TOTAL", "", "TOTAL AMOUNT", Format(GrandTotal, "0.00"))

        SecondaryGrid.AutoGenerateColumns = False

        SecondaryGrid.Columns(1).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        SecondaryGrid.DataSource = taxSummaryTable

        SecondaryGrid.ClearSelection()
        SecondaryGrid.FirstDisplayedScrollingRowIndex = SecondaryGrid.RowCount - 1
    End Sub

    ''' <summary>
    ''' Runs for each cell the grid formats and bolds the first two cells of the SUBTOTAL and TOTAL
    ''' rows, looking the row type up by index.
    ''' </summary>
    Private Sub FormatSummaryRows(ByVal sender As Object, ByVal e As DataGridViewCellFormattingEventArgs) Handles SecondaryGrid.CellFormatting
        ' Header cells arrive with a row index of -1 and have no table row to read.
        If e.RowIndex >= 0 Then
            ' Grid row indexes beyond the table's rows are skipped so the default-view lookup
            ' cannot go out of range.
            If e.RowIndex <= taxSummaryTable.Rows.Count - 1 Then
                ' This relies on the table's default view having the same order as the grid rows,
                ' which holds because the grid is bound to this table.
                Select Case taxSummaryTable.DefaultView(e.RowIndex).Item("Type").ToString
                    Case "SUBTOTAL"
                        SecondaryGrid.Rows(e.RowIndex).Cells(0).Style.Font = New System.Drawing.Font("Segoe UI", 9, System.Drawing.FontStyle.Bold)
                        SecondaryGrid.Rows(e.RowIndex).Cells(1).Style.Font = New System.Drawing.Font("Segoe UI", 9, System.Drawing.FontStyle.Bold)
                    Case "TOTAL"
                        SecondaryGrid.Rows(e.RowIndex).Cells(0).Style.Font = New System.Drawing.Font("Segoe UI", 9, System.Drawing.FontStyle.Bold)
                        SecondaryGrid.Rows(e.RowIndex).Cells(1).Style.Font = New System.Drawing.Font("Segoe UI", 9, System.Drawing.FontStyle.Bold)
                End Select
            End If
        End If
    End Sub

End Class
