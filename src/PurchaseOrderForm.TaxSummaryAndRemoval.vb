' Builds the purchase order's tax summary grid and limits the quantity and price boxes to numeric
' input. RecalculateTotals walks every item row and groups the CGST/SGST or IGST amounts by rate
' into TaxSummaryTable. It then adds tax on shipping and appends cess, shipping, round-off and
' total rows. BuildTotalsWithoutTax produces the same layout with no tax or cess rows. Both reset
' the shared running totals before summing, so each call recomputes from scratch, and both rebind
' ItemsGrid3; shipping edits and item removal call ApplyTaxTypeLayout afterwards.
Imports System.Globalization

Partial Public Class PurchaseOrderForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Summary rows hold four positional columns: a type key (CGST, SGST, IGST, CESS, SHIPPING,
    ''' ROUND OFF, SUBTOTAL, TOTAL), the rate text, a display label and the amount. Tax rows are
    ''' matched on type plus rate text.
    ''' </summary>
    Dim TaxSummaryTable As New DataTable
    Dim SubTotalAmount As Decimal
    Dim DiscountAmount As Decimal
    ''' <summary>
    ''' Signed: negative when the total was rounded down, positive when rounded up, and zero when no
    ''' rounding happened or the option is off.
    ''' </summary>
    Dim RoundOffAmount As Decimal
    Dim CgstTotal As Decimal
    Dim SgstTotal As Decimal
    Dim IgstTotal As Decimal
    ''' <summary>
    ''' Cess rate for the shipping charge, kept as text; shipping carries no cess when Val of it is
    ''' zero or less.
    ''' </summary>
    Dim ShippingCessRate As String

    ''' <summary>
    ''' Rebuilds TaxSummaryTable and the totals from ItemsTable. When _isSameTaxState is true, each
    ''' item's own CGST and SGST rates give paired rows; when false, one IGST row per rate. Items
    ''' sharing a type and rate are summed into one row, and the first item seen adds its rows
    ''' without searching.
    ''' </summary>
    Private Sub RecalculateTotals()
        CgstTotal = 0
        IgstTotal = 0
        SgstTotal = 0
        CessTotal = 0
        RoundOffAmount = 0
        ' Clear empties the rows but keeps the columns, which the positional Rows.Add calls below
        ' depend on.
        TaxSummaryTable.Clear()
        Dim cgstRate As String = String.Empty
        Dim sgstRate As String = String.Empty
        Dim igstRate As String = String.Empty
        Dim cessRate As String = String.Empty
        Dim rowIndex As Integer
        ' isNew stays True unless the current item's rate already has a row; it is set back to
        ' True after each item so the next item starts fresh.
        Dim isNew As Boolean = True
        SubTotalAmount = 0
        For Each dr As DataRow In ItemsTable.Rows
            ' The subtotal is the plain sum of line totals, before tax, discount or shipping.
            SubTotalAmount += CDec(dr("TotalPrice").ToString())
            If _isSameTaxState Then
                cgstRate = dr("CGSTRate").ToString()
                sgstRate = dr("SGSTRate").ToString()
                cessRate = dr("CessRate").ToString()

                Dim cessAmount, taxAmount As Decimal
                ' Val gives 0 for empty or non-numeric text, so items without a cess rate skip the
                ' CDec below. Example: a 2000 line at 12% cess adds 240 to CessTotal.
                If Val(cessRate) > 0 Then
                    cessAmount = (CDec(dr("TotalPrice").ToString()) * CDec(cessRate)) / 100
                    CessTotal += cessAmount
                End If

                ' Rates are compared as text, so "9" and "9.00" would form separate rows.
                If TaxSummaryTable.Rows.Count > 0 Then
                    For Each existingRow As DataRow In TaxSummaryTable.Rows
                        ' A match on either the CGST or the SGST rate is enough to take the update
                        ' path below.
                        If cgstRate = existingRow("GSTPercent").ToString() And existingRow("Type").ToString() = "CGST" Then
                            isNew = False
                        End If
                        If sgstRate = existingRow("GSTPercent").ToString() And existingRow("Type").ToString() = "SGST" Then
                            isNew = False
                        End If
                    Next

                    ' Update path: only rows whose type and rate both match receive this item's
                    ' amount, which goes into the running total and into the row.
                    If isNew = False Then
                        For Each taxRow As DataRow In TaxSummaryTable.Rows
                            If cgstRate = taxRow("GSTPercent").ToString() And taxRow("Type").ToString() = "CGST" Then
                                rowIndex = TaxSummaryTable.Rows.IndexOf(taxRow)
                                ' The stored Amount holds the running sum at full precision, like
                                ' CgstTotal, and is formatted to two decimals once all amounts are
                                ' added. Two items of 105.55 at 9% give 9.4995 each, and the row
                                ' and CgstTotal both come to 19.00.
                                Dim old As Decimal = TaxSummaryTable.Rows(rowIndex).Item("Amount")
                                taxAmount = (CDec(dr("TotalPrice").ToString()) * CDec(cgstRate)) / 100
                                CgstTotal += taxAmount
                                taxAmount += old
                                TaxSummaryTable.Rows(rowIndex).Item("Amount") = taxAmount
                            End If
                            If sgstRate = taxRow("GSTPercent").ToString() And taxRow("Type").ToString() = "SGST" Then
                                rowIndex = TaxSummaryTable.Rows.IndexOf(taxRow)
                                Dim old As Decimal = TaxSummaryTable.Rows(rowIndex).Item("Amount")
                                taxAmount = (CDec(dr("TotalPrice").ToString()) * CDec(sgstRate)) / 100
                                SgstTotal += taxAmount
                                taxAmount += old
                                TaxSummaryTable.Rows(rowIndex).Item("Amount") = taxAmount
                            End If
                        Next
                    Else
                        ' No row for this rate yet, so one CGST and one SGST row are added
                        ' together. Example: a 1000 line at 9% each adds two rows of 90.
                        Dim cgstAmount As Decimal = (CDec(dr("TotalPrice").ToString()) * CDec(cgstRate)) / 100
                        TaxSummaryTable.Rows.Add("CGST", cgstRate, "Add CGST (" & cgstRate & "%)", cgstAmount)
                        CgstTotal += cgstAmount
                        taxAmount = (CDec(dr("TotalPrice").ToString()) * CDec(sgstRate)) / 100
                        TaxSummaryTable.Rows.Add("SGST", sgstRate, "Add SGST (" & sgstRate & "%)", taxAmount)
                        SgstTotal += taxAmount
                    End If
                    isNew = True
                Else
                    ' Empty table: the first item's rows are added directly.
                    Dim cgstAmount As Decimal = (CDec(dr("TotalPrice").ToString()) * CDec(cgstRate)) / 100
                    TaxSummaryTable.Rows.Add("CGST", cgstRate, "Add CGST (" & cgstRate & "%)", cgstAmount)
                    CgstTotal += cgstAmount
                    Dim sgstAmount As Decimal = (CDec(dr("TotalPrice").ToString()) * CDec(sgstRate)) / 100
                    TaxSummaryTable.Rows.Add("SGST", sgstRate, "Add SGST (" & sgstRate & "%)", sgstAmount)
                    SgstTotal += sgstAmount
                End If
            Else
                ' Interstate items carry a single IGST rate; CGSTRate and SGSTRate are not read on
                ' this path.
                igstRate = dr("IGSTRate").ToString()
                cessRate = dr("CessRate").ToString()

                Dim cessAmount, taxAmount As Decimal
                If Val(cessRate) > 0 Then
                    cessAmount = (CDec(dr("TotalPrice").ToString()) * CDec(cessRate)) / 100
                    CessTotal += cessAmount
                End If

                If TaxSummaryTable.Rows.Count > 0 Then
                    For Each existingRow As DataRow In TaxSummaryTable.Rows
                        If igstRate = existingRow("GSTPercent").ToString() And existingRow("Type").ToString() = "IGST" Then
                            isNew = False
                        End If
                    Next


                    If isNew = False Then
                        For Each taxRow As DataRow In TaxSummaryTable.Rows
                            If igstRate = taxRow("GSTPercent").ToString() And taxRow("Type").ToString() = "IGST" Then
                                rowIndex = TaxSummaryTable.Rows.IndexOf(taxRow)
                                Dim old As Decimal = TaxSummaryTable.Rows(rowIndex).Item("Amount")
                                taxAmount = (CDec(dr("TotalPrice").ToString()) * CDec(igstRate)) / 100
                                IgstTotal += taxAmount
                                taxAmount += old
                                TaxSummaryTable.Rows(rowIndex).Item("Amount") = taxAmount
                            End If
                        Next
                    Else
                        Dim igstAmount As Decimal = (CDec(dr("TotalPrice").ToString()) * CDec(igstRate)) / 100
                        TaxSummaryTable.Rows.Add("IGST", igstRate, "Add IGST (" & igstRate & "%)", igstAmount)
                        IgstTotal += igstAmount
                    End If
                    isNew = True
                Else
                    Dim igstAmount As Decimal = (CDec(dr("TotalPrice").ToString()) * CDec(igstRate)) / 100
                    TaxSummaryTable.Rows.Add("IGST", igstRate, "Add IGST (" & igstRate & "%)", igstAmount)
                    IgstTotal += igstAmount
                End If
            End If
        Next
        ' Shipping is taxed only when the box is checked and the chosen shipping rate is positive;
        ' otherwise no shipping tax row is made, though the charge is still listed and totalled
        ' further down.
        If ShippingCheck.Checked Then
            If Val(ShippingTaxCombo.Text) > 0 Then
                ShippingCharge = Val(ShippingAmountTextBox2.Text)
                If _isSameTaxState Then
                    ' Same-state shipping tax is split in half, each rounded to two places: 18
                    ' gives 9 for CGST and 9 for SGST, and 5 gives 2.5 each. The result is stored
                    ' as a String, so it joins an item's row only when the texts are equal.
                    cgstRate = Math.Round(Val(ShippingTaxCombo.Text) / 2, 2)
                    sgstRate = Math.Round(Val(ShippingTaxCombo.Text) / 2, 2)
                    cessRate = ShippingCessRate

                    Dim cessAmount, taxAmount As Decimal
                    If Val(cessRate) > 0 Then
                        cessAmount = (ShippingCharge * CDec(cessRate)) / 100
                        CessTotal += cessAmount
                    End If

                    If TaxSummaryTable.Rows.Count > 0 Then
                        For Each existingRow As DataRow In TaxSummaryTable.Rows
                            If cgstRate = existingRow("GSTPercent").ToString() And existingRow("Type").ToString() = "CGST" Then
                                isNew = False
                            End If
                            If sgstRate = existingRow("GSTPercent").ToString() And existingRow("Type").ToString() = "SGST" Then
                                isNew = False
                            End If
                        Next

                        If isNew = False Then
                            For Each taxRow As DataRow In TaxSummaryTable.Rows
                                If cgstRate = taxRow("GSTPercent").ToString() And taxRow("Type").ToString() = "CGST" Then
                                    rowIndex = TaxSummaryTable.Rows.IndexOf(taxRow)
                                    Dim old As Decimal = TaxSummaryTable.Rows(rowIndex).Item("Amount")
                                    taxAmount = (ShippingCharge * CDec(cgstRate)) / 100
                                    CgstTotal += taxAmount
                                    taxAmount += old
                                    ' The row gets a formatted amount while CgstTotal takes the
                                    ' unrounded one; the pass after this block formats every row
                                    ' again.
                                    TaxSummaryTable.Rows(rowIndex).Item("Amount") = Format(taxAmount, "0.00")
                                End If
                                If sgstRate = taxRow("GSTPercent").ToString() And taxRow("Type").ToString() = "SGST" Then
                                    rowIndex = TaxSummaryTable.Rows.IndexOf(taxRow)
                                    Dim old As Decimal = TaxSummaryTable.Rows(rowIndex).Item("Amount")
                                    taxAmount = (ShippingCharge * CDec(sgstRate)) / 100
                                    SgstTotal += taxAmount
                                    taxAmount += old
                                    TaxSummaryTable.Rows(rowIndex).Item("Amount") = Format(taxAmount, "0.00")
                                End If
                            Next
                        Else
                            Dim cgstAmount As Decimal = (ShippingCharge * CDec(cgstRate)) / 100
                            TaxSummaryTable.Rows.Add("CGST", cgstRate, "Add CGST (" & cgstRate & "%)", Format(cgstAmount, "0.00"))
                            CgstTotal += cgstAmount
                            taxAmount = (ShippingCharge * CDec(sgstRate)) / 100
                            TaxSummaryTable.Rows.Add("SGST", sgstRate, "Add SGST (" & sgstRate & "%)", Format(taxAmount, "0.00"))
                            SgstTotal += taxAmount
                        End If
                        isNew = True
                    Else
                        Dim cgstAmount As Decimal = (ShippingCharge * CDec(cgstRate)) / 100
                        TaxSummaryTable.Rows.Add("CGST", cgstRate, "Add CGST (" & cgstRate & "%)", Format(cgstAmount, "0.00"))
                        CgstTotal += cgstAmount
                        Dim sgstAmount As Decimal = (ShippingCharge * CDec(sgstRate)) / 100
                        TaxSummaryTable.Rows.Add("SGST", sgstRate, "Add SGST (" & sgstRate & "%)", Format(sgstAmount, "0.00"))
                        SgstTotal += sgstAmount
                    End If
                Else
                    ' Interstate shipping uses the whole combo rate as IGST, so 18 stays 18.
                    igstRate = Val(ShippingTaxCombo.Text)
                    cessRate = ShippingCessRate

                    Dim cessAmount, taxAmount As Decimal
                    If Val(cessRate) > 0 Then
                        cessAmount = (ShippingCharge * CDec(cessRate)) / 100
                        CessTotal += cessAmount
                    End If

                    If TaxSummaryTable.Rows.Count > 0 Then
                        For Each existingRow As DataRow In TaxSummaryTable.Rows
                            If igstRate = existingRow("GSTPercent").ToString() And existingRow("Type").ToString() = "IGST" Then
                                isNew = False
                            End If
                        Next

                        If isNew = False Then
                            For Each taxRow As DataRow In TaxSummaryTable.Rows
                                If igstRate = taxRow("GSTPercent").ToString() And taxRow("Type").ToString() = "IGST" Then
                                    rowIndex = TaxSummaryTable.Rows.IndexOf(taxRow)
                                    Dim old As Decimal = TaxSummaryTable.Rows(rowIndex).Item("Amount")
                                    taxAmount = (ShippingCharge * CDec(igstRate)) / 100
                                    IgstTotal += taxAmount
                                    taxAmount += old
                                    TaxSummaryTable.Rows(rowIndex).Item("Amount") = Format(taxAmount, "0.00")
                                End If
                            Next
                        Else
                            Dim igstAmount As Decimal = (ShippingCharge * CDec(igstRate)) / 100
                            TaxSummaryTable.Rows.Add("IGST", igstRate, "Add IGST (" & igstRate & "%)", Format(igstAmount, "0.00"))
                            IgstTotal += igstAmount
                        End If
                        isNew = True
                    Else
                        Dim igstAmount As Decimal = (ShippingCharge * CDec(igstRate)) / 100
                        TaxSummaryTable.Rows.Add("IGST", igstRate, "Add IGST (" & igstRate & "%)", Format(igstAmount, "0.00"))
                        IgstTotal += igstAmount
                    End If
                End If
            End If
        End If
        ' Tax rows are formatted to two decimals once all amounts are added.
        For Each srow As DataRow In TaxSummaryTable.Rows
            ' CDec reads the stored value back before Format, so amounts written earlier as text
            ' and as Decimal go through the same rounding.
            srow("Amount") = Format(CDec(srow("Amount")), "0.00")
        Next
        TaxSummaryTable.DefaultView.Sort = "GSTPercent ASC"
        ' Sorting through DefaultView and copying with ToTable points TaxSummaryTable at a new
        ' sorted table. Rows added after this stay below the tax rows in the order they are added.
        TaxSummaryTable = TaxSummaryTable.DefaultView.ToTable
        ' One combined CESS row covers items and shipping, and it appears only when the total is
        ' positive.
        If CessTotal > 0 Then
            TaxSummaryTable.Rows.Add("CESS", "", "Add Cess", Format(CessTotal, "0.00"))
        End If
        If ShippingCheck.Checked Then
            If ShippingCharge > 0 Then
                TaxSummaryTable.Rows.Add("SHIPPING", "", "Shipping (+)", Format(ShippingCharge, "0.00"))
            End If
        End If
        ' Each tax total is rounded to two places before summing, and the net is rounded again
        ' after discount and shipping. Example: subtotal 1000, CGST 90, SGST 90, discount 50 and
        ' shipping 100 give 1230.
        Dim netTotal As Decimal = SubTotalAmount + Math.Round(CgstTotal, 2) + Math.Round(SgstTotal, 2) + Math.Round(IgstTotal, 2) + Math.Round(CessTotal, 2)
        netTotal = netTotal - DiscountAmount
        netTotal += ShippingCharge
        netTotal = Math.Round(netTotal, 2)
        If My.Forms.DashboardForm.RoundOffTotalBillAmount Then
            ' Math.Round on a Decimal with no mode rounds midpoints to even, so 1234.50 becomes
            ' 1234 and 1235.50 becomes 1236; the result is held as Int64.
            Dim roundedTotal As Int64 = Math.Round(netTotal, 0)
            ' Rounded down: 1234.40 becomes 1234, listing Round Off (-) 0.40 and storing -0.40. A
            ' total that is already whole adds no row and leaves RoundOffAmount at 0.
            If CDec(roundedTotal) < netTotal Then
                TaxSummaryTable.Rows.Add("ROUND OFF", "", "Round Off (-)", Format(netTotal - roundedTotal, "0.00"))
                RoundOffAmount = (netTotal - roundedTotal) * -1
            End If
            ' Rounded up: 1234.60 becomes 1235, listing Round Off (+) 0.40 and storing 0.40.
            If CDec(roundedTotal) > netTotal Then
                TaxSummaryTable.Rows.Add("ROUND OFF", "", "Round Off (+)", Format(roundedTotal - netTotal, "0.00"))
                RoundOffAmount = roundedTotal - netTotal
            End If
            GrandTotal = roundedTotal
        Else
            GrandTotal = netTotal
        End If
        ' Sub Total is inserted at index 0 after the sort so it heads the grid, and TOTAL is
        ' appended after every other row.
        Dim dr2 As DataRow = TaxSummaryTable.NewRow
        dr2.Item(0) = "SUBTOTAL"
        dr2.Item(1) = ""
        dr2.Item(2) = "Sub Total"
        dr2.Item(3) = Format(SubTotalAmount, "0.00")
        TaxSummaryTable.Rows.InsertAt(dr2, 0)
        TaxSummaryTable.Rows.Add("TOTAL", "", "TOTAL AMOUNT ", Format(GrandTotal, "0.00"))
        ' With AutoGenerateColumns off, binding fills only the grid's existing columns; the second
        ' column gets the en-IN culture for formatting.
        ItemsGrid3.AutoGenerateColumns = False
        ItemsGrid3.Columns(1).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        ItemsGrid3.DataSource = TaxSummaryTable
        ItemsGrid3.ClearSelection()
        ' Scrolls so the last row, TOTAL, is in view.
        ItemsGrid3.FirstDisplayedScrollingRowIndex = ItemsGrid3.RowCount - 1
    End Sub

    ''' <summary>
    ''' Rebuilds the summary with no tax or cess rows. It zeroes the same totals first, so stale tax
    ''' amounts cannot reach the net; the grid shows Sub Total, optional Shipping and Round Off
    ''' rows, and TOTAL.
    ''' </summary>
    Private Sub BuildTotalsWithoutTax()
        CgstTotal = 0
        IgstTotal = 0
        SgstTotal = 0
        CessTotal = 0
        RoundOffAmount = 0
        TaxSummaryTable.Clear()
        SubTotalAmount = 0
        For Each dr As DataRow In ItemsTable.Rows
            SubTotalAmount += CDec(dr("TotalPrice").ToString())
        Next
        Dim netTotal As Decimal
        If ShippingCheck.Checked Then
            ' Here the charge is read from the text box whenever shipping is checked, with no test
            ' on the shipping tax combo.
            ShippingCharge = Val(ShippingAmountTextBox2.Text)
            If ShippingCharge > 0 Then
                TaxSummaryTable.Rows.Add("SHIPPING", "", "Shipping (+)", Format(ShippingCharge, "0.00"))
            End If
        End If
        ' The tax totals were just zeroed, so the net is subtotal minus discount plus shipping.
        ' Unlike RecalculateTotals, it is not rounded to two places before the whole-number round
        ' off.
        netTotal = SubTotalAmount + CgstTotal + SgstTotal + IgstTotal
        netTotal = netTotal - DiscountAmount
        netTotal = netTotal + ShippingCharge
        If My.Forms.DashboardForm.RoundOffTotalBillAmount Then
            Dim roundedTotal As Int64 = Math.Round(netTotal, 0)
            If CDec(roundedTotal) < netTotal Then
                TaxSummaryTable.Rows.Add("ROUND OFF", "", "Round Off (-)", Format(netTotal - roundedTotal, "0.00"))
                RoundOffAmount = (netTotal - roundedTotal) * -1
            End If
            If CDec(roundedTotal) > netTotal Then
                TaxSummaryTable.Rows.Add("ROUND OFF", "", "Round Off (+)", Format(roundedTotal - netTotal, "0.00"))
                RoundOffAmount = roundedTotal - netTotal
            End If
            GrandTotal = roundedTotal
        Else
            GrandTotal = netTotal
        End If
        Dim dr2 As DataRow = TaxSummaryTable.NewRow
        dr2.Item(0) = "SUBTOTAL"
        dr2.Item(1) = ""
        dr2.Item(2) = "Sub Total"
        dr2.Item(3) = Format(SubTotalAmount, "0.00")
        TaxSummaryTable.Rows.InsertAt(dr2, 0)
        TaxSummaryTable.Rows.Add("TOTAL", "", "TOTAL AMOUNT ", Format(GrandTotal, "0.00"))
        ItemsGrid3.AutoGenerateColumns = False
        ItemsGrid3.Columns(1).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        ItemsGrid3.DataSource = TaxSummaryTable
        ItemsGrid3.ClearSelection()
        ItemsGrid3.FirstDisplayedScrollingRowIndex = ItemsGrid3.RowCount - 1
    End Sub

    ''' <summary>
    ''' Val reads the leading number of the text, so an empty box gives 0 and "150abc" gives 150.
    ''' The layout is reapplied only while shipping is checked.
    ''' </summary>
    Private Sub OnShippingTextChanged(sender As Object, e As EventArgs) Handles ShippingAmountTextBox2.TextChanged
        ShippingCharge = Val(ShippingAmountTextBox2.Text)
        If ShippingCheck.Checked Then
            ApplyTaxTypeLayout()
        End If
    End Sub

    ''' <summary>
    ''' Deletes the item at SelectedRowIndex after optional confirmation, renumbers the Ids and
    ''' reapplies the layout.
    ''' </summary>
    Private Sub RemoveSelectedParticular(sender As Object, e As EventArgs) Handles DeleteMenuItem2.Click
        If My.Forms.DashboardForm.ConfirmActions Then
            ' The default button is No, so pressing Enter cancels the removal.
            If MessageBox.Show("Are you sure to remove selected particular?" & Environment.NewLine & Environment.NewLine & "Note : You need to save this document to finalize this action.", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                Exit Sub
            End If
        End If
        ' DataRow.Delete removes a row added since the last AcceptChanges at once; any other row
        ' is only marked deleted, which matches the note that saving finalizes the removal.
        ItemsTable.Rows(SelectedRowIndex).Delete()
        Dim y As Integer = 1
        Dim i As Integer = 0
        ' Ids are rewritten by position so they run from 1 without gaps: deleting the second of
        ' Ids 1, 2, 3, 4 leaves 1, 2, 3.
        For Each dr As DataRow In ItemsTable.Rows
            ItemsTable.Rows(i).Item("Id") = y
            y += 1
            i += 1
        Next
        i = 0
        ' Rebinding and clearing the selection refresh the items grid with no highlighted row.
        ItemsGrid2.DataSource = ItemsTable
        ItemsGrid2.ClearSelection()
        ApplyTaxTypeLayout()
        MessageBox.Show("Selected Particular Removed!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Filters keys in the quantity box. With decimal quantities on, it allows digits, control keys
    ''' and one point, with up to three digits after the point; otherwise only digits and control
    ''' keys.
    ''' </summary>
    Private Sub ValidateAmountKeyPress(sender As Object, e As KeyPressEventArgs) Handles QuantityTextBox2.KeyPress
        If My.Forms.DashboardForm.DecimalQuantityEnabled Then
            ' Control characters such as Backspace pass through so the box can still be edited.
            ' Char.IsNumber also accepts Unicode numeric characters other than 0-9.
            If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
                e.Handled = True
                Exit Sub
            Else
                ' A second point is refused; Handled stays set without Exit Sub, because the next
                ' check never clears it.
                If QuantityTextBox2.Text.Contains(".") And e.KeyChar = "." Then
                    e.Handled = True
                End If
                ' Length minus the index of the point is 4 when three digits follow it: "2.125"
                ' gives 5 - 1 = 4, so another digit is refused. The test reads the whole text and
                ' not the caret, so a digit typed before the point is refused as well.
                If QuantityTextBox2.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso QuantityTextBox2.Text.Length - QuantityTextBox2.Text.IndexOf(".") = 4 Then
                    e.Handled = True
                    Exit Sub
                End If
            End If
        Else
            If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Filters keys in the purchase price box: digits, control keys and one decimal point, with at
    ''' most two digits after the point.
    ''' </summary>
    Private Sub ValidateRateKeyPress(sender As Object, e As KeyPressEventArgs) Handles PurchasePriceTextBox2.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Exit Sub
        Else
            If PurchasePriceTextBox2.Text.Contains(".") And e.KeyChar = "." Then
                e.Handled = True
            End If
            ' The two-decimal limit applies only when the caret is after the point. In "45.50" (5
            ' - 2 = 3) a digit typed at the end is refused, but one typed before the point is
            ' still accepted.
            If PurchasePriceTextBox2.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso PurchasePriceTextBox2.SelectionStart > PurchasePriceTextBox2.Text.IndexOf(".") AndAlso PurchasePriceTextBox2.Text.Length - PurchasePriceTextBox2.Text.IndexOf(".") = 3 Then
                e.Handled = True
            End If
        End If
    End Sub
End Class
