' Keeps the tax summary of a purchase entry in step with the chosen purchase type and the item
' lines. UpdateTaxColumns switches the entry controls and item grid columns between GST and
' non-GST modes. In GST mode it calls BuildTaxSummary, which reads ItemsTable and the shipping,
' TCS, discount and round-off inputs. BuildTaxSummary fills SupplierTable with one tax row per
' type and rate plus summary rows, sets _grandTotal, and binds the table to PurchaseGrid.
' UpdateTaxColumns then works out the balance from _grandTotal, so the summary must be rebuilt
' before that line reads it.
Imports System.Data.OleDb
Imports System.Data.SqlServerCe
Imports System.Globalization
Imports BarcodeLib
Imports CefSharp
Imports RtfPipe.Tokens
Imports System.Net.Mail
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors

Partial Public Class PurchaseEntryForm
    Inherits Form

    ''' <summary>
    ''' Running IGST total for the current summary, reset at the start of each BuildTaxSummary.
    ''' </summary>
    Dim _igstAmount As Decimal
    ''' <summary>
    ''' Chooses how each line's tax is split: True gives a CGST and an SGST row per rate, False
    ''' gives one IGST row per rate.
    ''' </summary>
    Dim _isIntraState As Boolean
    ''' <summary>
    ''' Cess rate text applied to the shipping amount; it takes effect only when Val reads it as
    ''' above zero.
    ''' </summary>
    Dim _shippingCessRate As String
    ''' <summary>
    ''' Amount taken off the balance together with the paid amount in UpdateTaxColumns.
    ''' </summary>
    Dim _adjustmentAmount As Decimal
    ''' <summary>
    ''' Needs a selected purchase type, because SelectedItem.ToString is called directly. A purchase
    ''' type other than the three named ones changes no controls and only recomputes the balance.
    ''' </summary>
    Private Sub UpdateTaxColumns()
        ' Without GST, the cess and item tax boxes are emptied and skipped by Tab. The two tax
        ' columns are hidden and column 1 is widened from 332 to 482.
        If PurchaseTypeComboBox.SelectedItem.ToString = "Non GST" OrElse PurchaseTypeComboBox.SelectedItem.ToString = "Bill of Supply" Then
            CessComboBox.Enabled = False
            CessComboBox.TabStop = False
            CessComboBox.Text = ""
            ItemTaxComboBox.Enabled = False
            ItemTaxComboBox.TabStop = False
            ItemTaxComboBox.Text = ""
            ItemsGrid.Columns(6).Visible = False
            ItemsGrid.Columns(7).Visible = False
            ItemsGrid.Columns(1).Width = 482
            ComputeTotals()
        End If
        ' The cess and item tax boxes are enabled only when the dashboard settings allow it;
        ' otherwise they keep their current Enabled state.
        If PurchaseTypeComboBox.SelectedItem.ToString = "GST" Then
            If My.Forms.DashboardForm.GstCessEnabled Then
                CessComboBox.Enabled = True
            End If
            If My.Forms.DashboardForm.ItemTaxEditable Then
                ItemTaxComboBox.Enabled = True
            End If
            ' Refills the item tax box from the stored rates of the typed item, using element 2 of
            ' the returned array.
            If Trim(ItemNameBox.Text) <> "" Then
                Dim stateid() As String
                stateid = BillingData.GetProductTaxRatesByName(Trim(ItemNameBox.Text))
                ItemTaxComboBox.Text = stateid(2)
            End If
            ItemsGrid.Columns(6).Visible = True
            ItemsGrid.Columns(7).Visible = True
            ItemsGrid.Columns(1).Width = 332
            BuildTaxSummary()
        End If
        ' For example, a grand total of 1180, a paid amount of "1000" and an adjustment of 50 give
        ' a balance of 130.
        BalanceTextBox.Text = Convert.ToDouble(_grandTotal) - Val(Val(PaidAmountTextBox.Text) + Convert.ToDouble(_adjustmentAmount))
    End Sub
    ''' <summary>
    ''' Empties only the single-item entry fields; ItemsTable and both grids stay as they are.
    ''' </summary>
    Private Sub ClearInputs()
        ItemNameBox.Text = ""
        ItemTaxComboBox.Text = ""
        UnitComboBox.Text = ""
        QuantityBox.Text = ""
        PurchasePriceBox.Text = ""
        TotalPriceBox.Text = ""
        ProductDiscountTextBox.Text = ""
        CessComboBox.Text = ""
        ProductDescriptionBox.Text = ""
    End Sub
    ''' <summary>
    ''' Rebinding is followed by UpdateTaxColumns so that the column layout, the tax summary and the
    ''' balance match the new rows.
    ''' </summary>
    Public Sub BindItems()
        ItemsGrid.DataSource = ItemsTable
        ItemsGrid.ClearSelection()
        UpdateTaxColumns()
    End Sub

    ''' <summary>
    ''' While this runs, AmountPaid holds the running CGST total, Balance the SGST total,
    ''' _igstAmount the IGST total and TaxRate the TCS amount. Each SupplierTable row has the values
    ''' Type, GSTPercent, label and Amount, in that order.
    ''' </summary>
    Private Sub BuildTaxSummary()
        AmountPaid = 0.0
        _igstAmount = 0.0
        Balance = 0.0
        _cessAmount = 0.0
        _discountAmount = 0.0
        TaxRate = 0.0
        _roundOff = 0.0
        ' Clears the rows left from the previous build so every call starts from an empty summary.
        SupplierTable.Clear()
        Dim cgstn As String = String.Empty
        Dim sgstn As String = String.Empty
        Dim igstn As String = String.Empty
        Dim cessr As String = String.Empty
        Dim tind As Integer = 0
        Dim addtot As Boolean = True
        SubTotal = 0.0
        ' Every item line adds its TotalPrice to SubTotal and its tax to the row for its rate. For
        ' example, an intra-state line of 1000 at 9% CGST, 9% SGST and 1% cess adds 90 to
        ' AmountPaid, 90 to Balance and 10 to _cessAmount.
        For Each row As DataRow In ItemsTable.Rows
            SubTotal += CDec(row("TotalPrice").ToString)
            ' Rates are matched as text against GSTPercent, so "9" and "9.0" would end up in
            ' separate rows.
            If _isIntraState Then
                cgstn = row("CGSTRate").ToString
                sgstn = row("SGSTRate").ToString
                cessr = row("CessRate").ToString
                ' Cess is only totalled here; it gets a single CESS row after sorting, not one row
                ' per rate.
                If Val(cessr) > 0 Then
                    Dim tpr As Decimal = (CDec(row("TotalPrice").ToString) * CDec(cessr) / 100)
                    _cessAmount += tpr
                End If
                ' First scans for an existing CGST or SGST row with the same rate. A match on
                ' either type sets addtot to False, and the line is then added to the matching
                ' rows instead of getting new ones.
                If SupplierTable.Rows.Count > 0 Then
                    For Each tcrow As DataRow In SupplierTable.Rows
                        If cgstn = tcrow("GSTPercent").ToString And tcrow("Type").ToString = "CGST" Then
                            addtot = False
                        End If
                        If sgstn = tcrow("GSTPercent").ToString And tcrow("Type").ToString = "SGST" Then
                            addtot = False
                        End If
                    Next
                    ' tind is the position of the matching row; its Amount is read, increased by
                    ' this line's tax and written back.
                    If Not addtot Then
                        For Each trow As DataRow In SupplierTable.Rows
                            If cgstn = trow("GSTPercent").ToString And trow("Type").ToString = "CGST" Then
                                tind = SupplierTable.Rows.IndexOf(trow)
                                ' Each summary row keeps full precision while lines are added and
                                ' is formatted to two decimals once at the end, like the running
                                ' totals, which are rounded once for the grand total. For example,
                                ' two lines of 10.05 at 9% give 0.9045 each: the row and the
                                ' total both use 1.81.
                                Dim prevamt As Decimal = SupplierTable.Rows(tind)("Amount")
                                Dim tp As Decimal = (CDec(row("TotalPrice").ToString) * CDec(cgstn) / 100)
                                AmountPaid += tp
                                tp = tp + prevamt
                                SupplierTable.Rows(tind)("Amount") = tp
                            End If
                            If sgstn = trow("GSTPercent").ToString And trow("Type").ToString = "SGST" Then
                                tind = SupplierTable.Rows.IndexOf(trow)
                                Dim prevamt As Decimal = SupplierTable.Rows(tind)("Amount")
                                Dim tp As Decimal = (CDec(row("TotalPrice").ToString) * CDec(sgstn) / 100)
                                Balance += tp
                                tp = tp + prevamt
                                SupplierTable.Rows(tind)("Amount") = tp
                            End If
                        Next
                    Else
                        ' No row has these rates yet, so a new CGST and SGST pair is added. addtot
                        ' is set back to True afterwards for the next line.
                        Dim ctp As Decimal = (CDec(row("TotalPrice").ToString) * CDec(cgstn) / 100)
                        SupplierTable.Rows.Add("CGST", cgstn, "Add CGST (" + cgstn + "%)", ctp)
                        AmountPaid += ctp
                        Dim stp As Decimal = (CDec(row("TotalPrice").ToString) * CDec(sgstn) / 100)
                        SupplierTable.Rows.Add("SGST", sgstn, "Add SGST (" + sgstn + "%)", stp)
                        Balance += stp
                    End If
                    addtot = True
                Else
                    ' The table is still empty, so the first line always starts a CGST and SGST
                    ' pair.
                    Dim ctp As Decimal = (CDec(row("TotalPrice").ToString) * CDec(cgstn) / 100)
                    SupplierTable.Rows.Add("CGST", cgstn, "Add CGST (" + cgstn + "%)", ctp)
                    AmountPaid += ctp
                    Dim stp As Decimal = (CDec(row("TotalPrice").ToString) * CDec(sgstn) / 100)
                    SupplierTable.Rows.Add("SGST", sgstn, "Add SGST (" + sgstn + "%)", stp)
                    Balance += stp
                End If
            Else
                ' Inter-state lines follow the same merge-or-add rule with a single IGST row per
                ' rate.
                igstn = row("IGSTRate").ToString
                cessr = row("CessRate").ToString
                If Val(cessr) > 0 Then
                    Dim tpr As Decimal = (CDec(row("TotalPrice").ToString) * CDec(cessr) / 100)
                    _cessAmount += tpr
                End If
                If SupplierTable.Rows.Count > 0 Then
                    For Each tcrow As DataRow In SupplierTable.Rows
                        If igstn = tcrow("GSTPercent").ToString And tcrow("Type").ToString = "IGST" Then
                            addtot = False
                        End If
                    Next

                    If Not addtot Then
                        For Each trow As DataRow In SupplierTable.Rows
                            If igstn = trow("GSTPercent").ToString And trow("Type").ToString = "IGST" Then
                                tind = SupplierTable.Rows.IndexOf(trow)
                                Dim prevamt As Decimal = SupplierTable.Rows(tind)("Amount")
                                Dim tp As Decimal = (CDec(row("TotalPrice").ToString) * CDec(igstn) / 100)
                                _igstAmount += tp
                                tp = tp + prevamt
                                SupplierTable.Rows(tind)("Amount") = tp
                            End If
                        Next
                    Else
                        Dim tp As Decimal = (CDec(row("TotalPrice").ToString) * CDec(igstn) / 100)
                        SupplierTable.Rows.Add("IGST", igstn, "Add IGST (" + igstn + "%)", tp)
                        _igstAmount += tp
                    End If
                    addtot = True
                Else
                    Dim tp As Decimal = (CDec(row("TotalPrice").ToString) * CDec(igstn) / 100)
                    SupplierTable.Rows.Add("IGST", igstn, "Add IGST (" + igstn + "%)", tp)
                    _igstAmount += tp
                End If
            End If
        Next row
        ' Shipping is taxed only when the box is checked and its tax rate is above zero. The taxed
        ' shipping amount joins the same rate rows as the item lines.
        If ShippingCheckBox.Checked AndAlso Val(ShippingTaxComboBox.Text) > 0 Then
            _shippingAmount = Val(ShippingAmountTextBox.Text)
            If _isIntraState Then
                ' The shipping rate is halved for CGST and SGST and rounded to two decimals, so 18
                ' gives 9 and 5 gives 2.5. The text of that number must equal an item row's
                ' GSTPercent for the two to merge.
                cgstn = Math.Round(Val(ShippingTaxComboBox.Text) / 2, 2)
                sgstn = Math.Round(Val(ShippingTaxComboBox.Text) / 2, 2)
                cessr = _shippingCessRate
                If Val(cessr) > 0 Then
                    Dim tp As Decimal = (CDec(_shippingAmount) * CDec(cessr) / 100)
                    _cessAmount += tp
                End If
                If SupplierTable.Rows.Count > 0 Then
                    For Each tcrow As DataRow In SupplierTable.Rows
                        If cgstn = tcrow("GSTPercent").ToString And tcrow("Type").ToString = "CGST" Then
                            addtot = False
                        End If
                        If sgstn = tcrow("GSTPercent").ToString And tcrow("Type").ToString = "SGST" Then
                            addtot = False
                        End If
                    Next
                    If Not addtot Then
                        For Each trow As DataRow In SupplierTable.Rows
                            If cgstn = trow("GSTPercent").ToString And trow("Type").ToString = "CGST" Then
                                tind = SupplierTable.Rows.IndexOf(trow)
                                Dim prevamt As Decimal = SupplierTable.Rows(tind)("Amount")
                                Dim tp As Decimal = (CDec(_shippingAmount) * CDec(cgstn) / 100)
                                AmountPaid += tp
                                tp = tp + prevamt
                                SupplierTable.Rows(tind)("Amount") = Format(tp, "0.00")
                            End If
                            If sgstn = trow("GSTPercent").ToString And trow("Type").ToString = "SGST" Then
                                tind = SupplierTable.Rows.IndexOf(trow)
                                Dim prevamt As Decimal = SupplierTable.Rows(tind)("Amount")
                                Dim tp As Decimal = (CDec(_shippingAmount) * CDec(sgstn) / 100)
                                Balance += tp
                                tp = tp + prevamt
                                SupplierTable.Rows(tind)("Amount") = Format(tp, "0.00")
                            End If
                        Next
                    Else
                        Dim ctp As Decimal = (CDec(_shippingAmount) * CDec(cgstn) / 100)
                        SupplierTable.Rows.Add("CGST", cgstn, "Add CGST (" + cgstn + "%)", Format(ctp, "0.00"))
                        AmountPaid += ctp
                        Dim stp As Decimal = (CDec(_shippingAmount) * CDec(sgstn) / 100)
                        SupplierTable.Rows.Add("SGST", sgstn, "Add SGST (" + sgstn + "%)", Format(stp, "0.00"))
                        Balance += stp
                    End If
                    addtot = True
                Else
                    Dim ctp As Decimal = (CDec(_shippingAmount) * CDec(cgstn) / 100)
                    SupplierTable.Rows.Add("CGST", cgstn, "Add CGST (" + cgstn + "%)", Format(ctp, "0.00"))
                    AmountPaid += ctp
                    Dim stp As Decimal = (CDec(_shippingAmount) * CDec(sgstn) / 100)
                    SupplierTable.Rows.Add("SGST", sgstn, "Add SGST (" + sgstn + "%)", Format(stp, "0.00"))
                    Balance += stp
                End If
            Else
                ' The full shipping rate is used as the IGST key, taken from the text Val reads.
                igstn = Val(ShippingTaxComboBox.Text)
                cessr = _shippingCessRate
                If Val(cessr) > 0 Then
                    Dim tp As Decimal = (CDec(_shippingAmount) * CDec(cessr) / 100)
                    _cessAmount += tp
                End If
                If SupplierTable.Rows.Count > 0 Then
                    For Each tcrow As DataRow In SupplierTable.Rows
                        If igstn = tcrow("GSTPercent").ToString And tcrow("Type").ToString = "IGST" Then
                            addtot = False
                        End If
                    Next
                    If Not addtot Then
                        For Each trow As DataRow In SupplierTable.Rows
                            If igstn = trow("GSTPercent").ToString And trow("Type").ToString = "IGST" Then
                                tind = SupplierTable.Rows.IndexOf(trow)
                                Dim prevamt As Decimal = SupplierTable.Rows(tind)("Amount")
                                Dim tp As Decimal = (CDec(_shippingAmount) * CDec(igstn) / 100)
                                _igstAmount += tp
                                tp = tp + prevamt
                                SupplierTable.Rows(tind)("Amount") = Format(tp, "0.00")
                            End If
                        Next
                    Else
                        Dim tp As Decimal = (CDec(_shippingAmount) * CDec(igstn) / 100)
                        SupplierTable.Rows.Add("IGST", igstn, "Add IGST (" + igstn + "%)", Format(tp, "0.00"))
                        _igstAmount += tp
                    End If
                    addtot = True
                Else
                    Dim tp As Decimal = (CDec(_shippingAmount) * CDec(igstn) / 100)
                    SupplierTable.Rows.Add("IGST", igstn, "Add IGST (" + igstn + "%)", Format(tp, "0.00"))
                    _igstAmount += tp
                End If
            End If
        End If
        ' Tax rows are formatted to two decimals once all amounts are added.
        For Each srow As DataRow In SupplierTable.Rows
            srow("Amount") = Format(CDec(srow("Amount")), "0.00")
        Next
        ' ToTable returns a new table sorted by GSTPercent and replaces SupplierTable. Rows added
        ' after this go to the end in the order they are added: cess, shipping, TCS, round off,
        ' discount, total.
        SupplierTable.DefaultView.Sort = "GSTPercent ASC"
        SupplierTable = SupplierTable.DefaultView.ToTable  'result sorted data
        If _cessAmount > 0 Then
            SupplierTable.Rows.Add("CESS", "", "Add Cess", Format(_cessAmount, "0.00"))
        End If
        If ShippingCheckBox.Checked AndAlso _shippingAmount > 0 Then
            SupplierTable.Rows.Add("SHIPPING", "", "Shipping (+)", Format(_shippingAmount, "0.00"))
        End If
        ' TCS is added only when tax display is on and an entry past index 0 is chosen. The rate
        ' comes from the selected value.
        If Defaults.ShowTax Then
            If TcsComboBox.SelectedIndex > 0 Then
                Dim tcspercent As Decimal = Val(BillingData.GetTcsRate(CStr(TcsComboBox.SelectedValue)))

                Dim tcsamt As Decimal = 0
                If tcspercent > 0 Then
                    ' The TCS base is SubTotal plus the rounded CGST, SGST, IGST and cess;
                    ' shipping and discount are left out. For example, 1190 at 0.1% gives 1.19.
                    tcsamt = (Val(SubTotal + Decimal.Round(AmountPaid, 2) + Decimal.Round(Balance, 2) + Decimal.Round(_igstAmount, 2) + Decimal.Round(_cessAmount, 2)) * tcspercent / 100)
                Else
                    tcsamt = 0
                End If
                ' The TCS amount is kept as a whole-number string, so 1.19 becomes "1", and that
                ' value enters the grand total.
                TaxRate = Format(tcsamt, "N0")
                SupplierTable.Rows.Add("TCS", "", TcsComboBox.SelectedValue & " (+)", Format(tcsamt, "N0"))
            End If
        End If
        ' The tax totals are rounded to two decimals one by one before they are added. The
        ' discount is then worked out on this tax-inclusive figure.
        Dim grandtot As Decimal = SubTotal + Decimal.Round(AmountPaid, 2) + Decimal.Round(Balance, 2) + Decimal.Round(_igstAmount, 2) + Decimal.Round(_cessAmount, 2) + Decimal.Round(TaxRate, 2)
        ' A percentage discount is applied first. A flat discount amount above zero then replaces
        ' it, so only one of the two ever applies. For example, 10% of 1180 gives 118.
        If Val(DiscountAllBox.Text) > 0 Then
            _discountAmount = grandtot * Val(DiscountAllBox.Text) / 100
        End If
        If Val(DiscountAllAmountBox.Text) > 0 Then
            _discountAmount = Val(DiscountAllAmountBox.Text)
        End If
        ' Shipping is added after the discount, so the discount never reduces it.
        grandtot -= _discountAmount
        grandtot += _shippingAmount
        grandtot = Decimal.Round(grandtot, 2)
        ' Decimal.Round to zero decimals rounds a midpoint to the even neighbour, so 1062.50 gives
        ' 1062 and 1063.50 gives 1064.
        If My.Forms.DashboardForm.RoundOffTotalBillAmount Then
            Dim roundedTotal As Int64 = Decimal.Round(grandtot, 0)
            ' For example, 1062.40 rounds to 1062, which adds "Round Off (-)" 0.40 and sets
            ' _roundOff to -0.40. A total that is already whole adds no row and leaves _roundOff
            ' at 0.
            If (roundedTotal < grandtot) Then
                SupplierTable.Rows.Add("ROUND OFF", "", "Round Off (-)", Format(grandtot - roundedTotal, "0.00"))
                _roundOff = (grandtot - roundedTotal) * (-1)
            End If
            If roundedTotal > grandtot Then
                SupplierTable.Rows.Add("ROUND OFF", "", "Round Off (+)", Format(roundedTotal - grandtot, "0.00"))
                _roundOff = roundedTotal - grandtot
            End If
            ' With rounding on, _grandTotal is the whole-number total; otherwise it is the total
            ' rounded to two decimals.
            _grandTotal = roundedTotal
        Else
            _grandTotal = grandtot
        End If
        ' The subtotal row is placed at index 0 so it sits above the sorted tax rows. The values
        ' are set by column position in the order Type, GSTPercent, label, Amount.
        Dim subtotrow As DataRow
        subtotrow = SupplierTable.NewRow()
        subtotrow(0) = "SUBTOTAL"
        subtotrow(1) = ""
        subtotrow(2) = "Sub Total"
        subtotrow(3) = Format(SubTotal, "0.00")
        SupplierTable.Rows.InsertAt(subtotrow, 0)
        If _discountAmount > 0 Then
            SupplierTable.Rows.Add("DISCOUNT", "", "Discount (-)", Format(_discountAmount, "0.00"))
        End If
        ' The TOTAL row is always added last, so the summary always has at least the SUBTOTAL and
        ' TOTAL rows.
        SupplierTable.Rows.Add("TOTAL", "", "TOTAL AMOUNT ", Format(_grandTotal, "0.00"))
        ' Only the columns defined on the grid are shown. Column 1 is formatted with the en-IN
        ' culture.
        PurchaseGrid.AutoGenerateColumns = False
        PurchaseGrid.Columns(1).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        PurchaseGrid.DataSource = SupplierTable
        PurchaseGrid.ClearSelection()
        PurchaseGrid.ReadOnly = True
        ' Scrolling to the last row keeps the TOTAL row in view. This row index is never negative,
        ' because at least two rows are always bound.
        PurchaseGrid.FirstDisplayedScrollingRowIndex = PurchaseGrid.RowCount - 1
    End Sub

End Class
