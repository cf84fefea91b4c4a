' Manages the line items of a supplier credit note and the tax summary grid built from them.
' OnAddItemClick checks rights and the product, resolves tax rates, and then either appends a row
' to _itemsTable or merges it into a matching row. After each add or removal, UpdateGstColumns
' reads the document type and calls RecalculateTaxes or RecalculateTotalsWithoutTax. Each of those
' rebuilds _itemsView, the summary rows shown in ItemGrid, from _itemsTable, and resets the shared
' totals (_subTotal, the tax totals, _roundOffAmount, _grandTotal). _discountAmount and
' _extraCharge are only read in this code, so they must hold current values before a recalculation
' runs.
Partial Public Class SupplierCreditNoteForm
    Inherits System.Windows.Forms.Form

    Private Sub OnAddItemClick(ByVal sender As Object, ByVal e As EventArgs) Handles AddButton.Click
        ' The user is blocked only when both Add and Update are denied, so either right alone is
        ' enough to add items to the note.
        If UserRights.IsAllowed("purchase_credit_note", "Add") = False And UserRights.IsAllowed("purchase_credit_note", "Update") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' An unknown product name stops the add under either AllowQuickProductAdd setting: the
        ' product error icon is shown, a message appears only when ConfirmActions is on, and focus
        ' goes back to the item box.
        If DatabaseChecks.ProductNameExists(Trim(ItemTextBox.Text)) = False Then
            If My.Forms.DashboardForm.AllowQuickProductAdd Then
                ErrorProductPicture.Visible = True

                If My.Forms.DashboardForm.ConfirmActions Then
                    MessageBox.Show(String.Format("Invalid Product Name '{0}'!!", Trim(ItemTextBox.Text)), "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If

                ItemTextBox.Focus()

            Else
                ErrorProductPicture.Visible = True
                If My.Forms.DashboardForm.ConfirmActions Then
                    MessageBox.Show(String.Format("Invalid Product Name '{0}'!!", Trim(ItemTextBox.Text)), "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If

                ItemTextBox.Focus()

            End If
            Exit Sub
        Else
            ErrorProductPicture.Visible = False

        End If

        ' A product that exists but is disabled is rejected before any row is built.
        If DatabaseChecks.IsActiveProductName(Trim(ItemTextBox.Text)) = False Then
            MessageBox.Show(String.Format("Oops!! Item name '{0}' has been disabled by you. Please enable this item before using.", Trim(ItemTextBox.Text)), "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Dim itemName As String = Trim(ItemTextBox.Text)
        Dim productId As String = BillingData.GetProductIdByName(Trim(ItemTextBox.Text))    'product id

        Dim uom As String = Trim(UomComboBox.Text)
        Dim quantity As String = Trim(QuantityTextBox.Text)     'qty
        ' Val normalises the typed price, so "12.50" becomes "12.5"; the duplicate lookup below
        ' matches PurchasePrice using this normalised form.
        Dim price As String = Val(Trim(PurchasePriceTextBox.Text)).ToString     'price
        Dim totalPrice As String = Trim(TotalPriceTextBox.Text)     'total rate

        Dim productType As String = BillingData.GetProductType(productId)
        Dim itemType As String = BillingData.GetProductTypeByName(itemName)
        Dim discount As String = Trim(ProductDiscTextBox.Text)
        Dim cess As String = Trim(CessComboBox.Text)
        Dim description As String = Trim(ProductDescTextBox.Text)  'description


        Dim displayName As String = String.Empty
        ' A zero quantity or zero total counts as missing, just like blank text. Each field's
        ' error icon is set on its own, so the user sees every failing field at once.
        If itemName = "" Or uom = "" Or quantity = "" Or price = "" Or totalPrice = "" Or Val(totalPrice) = 0 Or Val(quantity) = 0 Then
            If uom = "" Then
                ErrorUomPicture.Visible = True
            Else
                ErrorUomPicture.Visible = False
            End If

            If itemName = "" Then
                ErrorProductPicture.Visible = True
            Else
                ErrorProductPicture.Visible = False
            End If

            If quantity = "" Or Val(quantity) = 0 Then
                ErrorQuantityPicture.Visible = True
            Else
                ErrorQuantityPicture.Visible = False
            End If

            If price = "" Then
                ErrorPurchasePricePicture.Visible = True
            Else
                ErrorPurchasePricePicture.Visible = False
            End If

            If totalPrice = "" Or Val(totalPrice) = 0 Then
                ErrorAmountPicture.Visible = True
            Else
                ErrorAmountPicture.Visible = False
            End If

            If My.Forms.DashboardForm.ConfirmActions Then
                MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            Exit Sub
        Else
            ErrorUomPicture.Visible = False
            ErrorProductPicture.Visible = False
            ErrorQuantityPicture.Visible = False
            ErrorPurchasePricePicture.Visible = False
            ErrorAmountPicture.Visible = False
        End If

        ' The description goes on a second line of the display name when barcode display is on or
        ' when the product allows its description to be printed; otherwise only the name is shown.
        If Trim(ProductDescTextBox.Text) = "" Then
            displayName = itemName
        Else
            If Defaults.ShowBarcode Then
                displayName = itemName + Environment.NewLine + description
            Else
                If AppUtilities.IsPrintDescEnabled(productId) = False Then
                    displayName = itemName
                Else
                    displayName = itemName + Environment.NewLine + description
                End If
            End If
        End If

        ' Serial numbers run 1..n in table order, so a new row gets count + 1: for example, with 3
        ' rows the next one is 4. OnRemoveItemClick renumbers rows to keep this sequence.
        Dim serialNo As Integer
        If _itemsTable.Rows.Count <= 0 Then
            serialNo = 1
        Else
            serialNo = _itemsTable.Rows.Count + 1
        End If

        Dim cgstRate As String = String.Empty
        Dim sgstRate As String = String.Empty
        Dim igstRate As String = String.Empty

        ' The returned array is read by position: index 0 is the CGST rate, 1 is SGST and 2 is
        ' IGST.
        Dim taxRates() As String = BillingData.GetProductTaxRatesByName(itemName)
        cgstRate = taxRates(0)
        sgstRate = taxRates(1)
        igstRate = taxRates(2)

        ' When item tax is editable and a rate was typed, that rate is used as IGST and split
        ' evenly into CGST and SGST. For example, 18 gives 9 and 9, and 5 gives 2.5 and 2.5.
        If My.Forms.DashboardForm.ItemTaxEditable Then
            If ItemTaxComboBox.Text <> "" Then
                igstRate = Trim(ItemTaxComboBox.Text)
                cgstRate = Math.Round(Val(igstRate) / 2, 2)
                sgstRate = cgstRate
            End If
        End If

        ' For Apparel and Footwear products, a purchase price at or below the configured limit
        ' replaces the rates with the category rate. This applies even over a manually typed rate:
        ' with a limit of 1000, a price of 999 takes the category rate and 1001 keeps the earlier
        ' rate.
        If itemType = "Product" Then
            If productType = "Apparel" Then
                If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty Then
                    If Val(Trim(PurchasePriceTextBox.Text)) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                        igstRate = My.Forms.DashboardForm.ApparelTaxRate
                        cgstRate = Math.Round(Val(My.Forms.DashboardForm.ApparelTaxRate) / 2, 2)
                        sgstRate = cgstRate

                    End If
                End If
            ElseIf productType = "Footwear" Then
                If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty Then
                    If Val(Trim(PurchasePriceTextBox.Text)) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                        igstRate = My.Forms.DashboardForm.FootwearTaxRate
                        cgstRate = Math.Round(Val(My.Forms.DashboardForm.FootwearTaxRate) / 2, 2)
                        sgstRate = cgstRate
                    End If
                End If
            End If
        End If

        ' Single quotes are doubled so the description can sit inside the quoted literal of the
        ' Select filter; they are restored before the text is stored.
        description = description.Replace("'", "''")

        Dim existingIndex As Integer = 0
        ' An existing row matches only when product id, normalised price and description are all
        ' the same. When no row matches, FirstOrDefault gives Nothing and the index comes back
        ' negative.
        existingIndex = _itemsTable.Rows.IndexOf(_itemsTable.Select(String.Format("ItemId = {0} and PurchasePrice = {1} and Description = '{2}'", productId, price, description)).FirstOrDefault)

        If existingIndex < 0 Then
            description = description.Replace("''", "'")

            _itemsTable.Rows.Add(serialNo, productId, itemName, uom, quantity, price, totalPrice, cgstRate, sgstRate, igstRate, cess, discount, description, displayName)
        Else
            If My.Forms.DashboardForm.DecimalQuantityEnabled Then
                ' A repeat line is merged into the matching row by adding quantities: as decimals
                ' when decimal quantities are enabled, otherwise as integers. For example, 2 + 3
                ' gives 5. Non-integer text will fail CInt in the integer mode.
                _itemsTable.Rows(existingIndex)("Qty") = CDec(quantity) + CDec(_itemsTable.Rows(existingIndex)("Qty"))

            Else
                _itemsTable.Rows(existingIndex)("Qty") = CInt(quantity) + CInt(_itemsTable.Rows(existingIndex)("Qty"))

            End If

            ' The merged row's total is the sum of both totals. Tax rates, UOM, discount and cess
            ' stay as they were on the first row.
            _itemsTable.Rows(existingIndex)("TotalPrice") = CDec(totalPrice) + CDec(_itemsTable.Rows(existingIndex)("TotalPrice"))
        End If

        ItemsGridView.DataSource = _itemsTable
        ItemsGridView.ClearSelection()

        ' Inputs are cleared before UpdateGstColumns, so the tax combo there is not refilled from
        ' the item just added.
        ClearItemInputs()
        UpdateGstColumns()

        CodeTextBox.Focus()
        CodeTextBox.Text = ""
    End Sub

    ''' <summary>
    ''' Sets up the form for the selected document type and refreshes the summary. Non GST and Bill
    ''' of Supply lock the tax inputs, hide grid columns 6 and 7, widen column 1 and total without
    ''' tax. GST unlocks the inputs allowed by settings, restores the layout and computes tax. Any
    ''' other type changes nothing and does no recalculation.
    ''' </summary>
    Private Sub UpdateGstColumns()
        If TypeComboBox.SelectedItem.ToString = "Non GST" Or TypeComboBox.SelectedItem.ToString = "Bill of Supply" Then
            'freez gst fields
            CessComboBox.Enabled = False
            CessComboBox.TabStop = False
            CessComboBox.Text = ""
            ItemTaxComboBox.Enabled = False
            ItemTaxComboBox.TabStop = False
            ItemTaxComboBox.Text = ""
            'hide some columns of grid
            ItemsGridView.Columns(6).Visible = False
            ItemsGridView.Columns(7).Visible = False
            ItemsGridView.Columns(1).Width = 482

            RecalculateTotalsWithoutTax()
        End If

        If TypeComboBox.SelectedItem.ToString = "GST" Then
            If My.Forms.DashboardForm.GstCessEnabled Then
                CessComboBox.Enabled = True
            End If
            If My.Forms.DashboardForm.ItemTaxEditable Then
                ItemTaxComboBox.Enabled = True
            End If
            ' If an item name is still entered, the tax combo is refilled with that product's
            ' stored IGST rate (index 2).
            If Trim(ItemTextBox.Text) <> "" Then
                Dim taxRates() As String = BillingData.GetProductTaxRatesByName(Trim(ItemTextBox.Text))
                ItemTaxComboBox.Text = taxRates(2)

            End If

            'show some columns of grid
            ItemsGridView.Columns(6).Visible = True
            ItemsGridView.Columns(7).Visible = True
            ItemsGridView.Columns(1).Width = 332

            RecalculateTaxes()
        End If


    End Sub

    ''' <summary>
    ''' Resets every item entry field but leaves the error icons and the code box alone.
    ''' </summary>
    Private Sub ClearItemInputs()
        ItemTextBox.Text = ""
        ItemTaxComboBox.Text = ""
        ProductDescTextBox.Text = ""
        UomComboBox.Text = ""
        QuantityTextBox.Text = ""
        PurchasePriceTextBox.Text = ""
        TotalPriceTextBox.Text = ""
        ProductDiscTextBox.Text = ""
        CessComboBox.Text = ""
    End Sub


    ''' <summary>
    ''' Public entry point that rebinds the items grid to _itemsTable and recomputes the summary
    ''' through UpdateGstColumns, for use after the table has changed.
    ''' </summary>
    Public Sub RefreshItemGrid()

        ItemsGridView.DataSource = _itemsTable
        ItemsGridView.ClearSelection()
        UpdateGstColumns()

    End Sub

    ''' <summary>
    ''' Rebuilds the summary from scratch: subtotal, one tax row per distinct rate and tax type,
    ''' cess, optional TCS and round off, then the SUBTOTAL row at the top and the TOTAL row at the
    ''' bottom. Amounts in _itemsView are "0.00" strings, while the running tax totals keep full
    ''' precision.
    ''' </summary>
    Private Sub RecalculateTaxes()
        _cgstTotal = 0
        _igstTotal = 0
        _sgstTotal = 0
        _cessTotal = 0
        _roundOffAmount = 0
        _tcsAmount = 0

        ' Clearing the rows keeps the column layout that the Rows.Add calls below rely on: Type,
        ' GSTPercent, label, Amount.
        _itemsView.Clear()

        Dim cgstRate As String = String.Empty
        Dim sgstRate As String = String.Empty
        Dim igstRate As String = String.Empty
        Dim cessRate As String = String.Empty
        Dim rowIndex As Integer = 0
        ' isNewRate is set back to True after each item, so every item is checked against the tax
        ' rows again.
        Dim isNewRate As Boolean = True
        _subTotal = 0

        For Each itemRow As DataRow In _itemsTable.Rows
            _subTotal += CDec(itemRow("TotalPrice").ToString)

            ' IsSameState selects intra-state tax, where each item adds to a CGST and an SGST row,
            ' or inter-state tax, where it adds to an IGST row.
            If IsSameState Then
                cgstRate = itemRow("CGSTRate").ToString
                sgstRate = itemRow("SGSTRate").ToString
                cessRate = itemRow("CessRate").ToString

                If Val(cessRate) > 0 Then   'cess
                    ' Cess is a percentage of the line total: a line total of 1000 at 12% cess
                    ' adds 120 to _cessTotal. Cess appears only as one combined row after sorting.
                    Dim cessValue As Decimal = (CDec(itemRow("TotalPrice").ToString) * CDec(cessRate)) / 100
                    _cessTotal += cessValue
                End If

                'check same item exist or not
                If _itemsView.Rows.Count > 0 Then
                    'condition to check GST Exist or not
                    For Each taxRow As DataRow In _itemsView.Rows
                        ' Rates are matched as text, so the rate string must be written the same
                        ' way on each row to share a summary line.
                        If cgstRate = taxRow("GSTPercent").ToString And taxRow("Type").ToString = "CGST" Then
                            isNewRate = False
                        End If
                        If sgstRate = taxRow("GSTPercent").ToString And taxRow("Type").ToString = "SGST" Then
                            isNewRate = False
                        End If
                    Next

                    If isNewRate = False Then
                        Dim existingAmount As Decimal
                        Dim rateAmount As Decimal
                        For Each taxRow As DataRow In _itemsView.Rows
                            If cgstRate = taxRow("GSTPercent").ToString And taxRow("Type").ToString = "CGST" Then
                                rowIndex = _itemsView.Rows.IndexOf(taxRow)
                                existingAmount = _itemsView.Rows(rowIndex)("Amount")

                                ' The item's share is added to the matching row's stored amount: a
                                ' line of 1000 at 9% gives 90, and an existing 45.00 becomes
                                ' 135.00. The row keeps this rounded text, while _cgstTotal keeps
                                ' the unrounded share.
                                rateAmount = (CDec(itemRow("TotalPrice").ToString) * CDec(cgstRate)) / 100
                                _cgstTotal += rateAmount
                                rateAmount = rateAmount + existingAmount
                                _itemsView.Rows(rowIndex)("Amount") = Format(rateAmount, "0.00")
                            End If

                            If sgstRate = taxRow("GSTPercent").ToString And taxRow("Type").ToString = "SGST" Then
                                rowIndex = _itemsView.Rows.IndexOf(taxRow)
                                existingAmount = _itemsView.Rows(rowIndex)("Amount")

                                rateAmount = (CDec(itemRow("TotalPrice").ToString) * CDec(sgstRate)) / 100
                                _sgstTotal += rateAmount
                                rateAmount = rateAmount + existingAmount
                                _itemsView.Rows(rowIndex)("Amount") = Format(rateAmount, "0.00")
                            End If
                        Next
                    Else
                        ' The first item at a new rate pair creates its own CGST and SGST rows,
                        ' with the rate shown in the label.
                        Dim cgstAmount As Decimal = (CDec(itemRow("TotalPrice").ToString) * CDec(cgstRate)) / 100
                        _itemsView.Rows.Add("CGST", cgstRate, "Add CGST (" & cgstRate & "%)", Format(cgstAmount, "0.00"))
                        _cgstTotal += cgstAmount

                        Dim sgstAmount As Decimal = (CDec(itemRow("TotalPrice").ToString) * CDec(sgstRate)) / 100
                        _itemsView.Rows.Add("SGST", sgstRate, "Add SGST (" & sgstRate & "%)", Format(sgstAmount, "0.00"))
                        _sgstTotal += sgstAmount
                    End If
                    isNewRate = True
                Else
                    Dim cgstAmount As Decimal = (CDec(itemRow("TotalPrice").ToString) * CDec(cgstRate)) / 100
                    _itemsView.Rows.Add("CGST", cgstRate, "Add CGST (" & cgstRate & "%)", Format(cgstAmount, "0.00"))
                    _cgstTotal += cgstAmount

                    Dim sgstAmount As Decimal = (CDec(itemRow("TotalPrice").ToString) * CDec(sgstRate)) / 100
                    _itemsView.Rows.Add("SGST", sgstRate, "Add SGST (" & sgstRate & "%)", Format(sgstAmount, "0.00"))
                    _sgstTotal += sgstAmount

                End If
            Else
                igstRate = itemRow("IGSTRate").ToString
                cessRate = itemRow("CessRate").ToString

                If Val(cessRate) > 0 Then   'cess
                    Dim cessValue As Decimal = (CDec(itemRow("TotalPrice").ToString) * CDec(cessRate)) / 100
                    _cessTotal += cessValue
                End If

                'check same item exist or not
                If _itemsView.Rows.Count > 0 Then
                    'condition to check GST Exist or not
                    For Each taxRow As DataRow In _itemsView.Rows
                        ' The inter-state branch follows the same find-or-add steps, keyed only on
                        ' IGST rows.
                        If igstRate = taxRow("GSTPercent").ToString And taxRow("Type").ToString = "IGST" Then
                            isNewRate = False
                        End If
                    Next

                    If isNewRate = False Then
                        Dim existingAmount As Decimal
                        Dim rateAmount As Decimal
                        For Each taxRow As DataRow In _itemsView.Rows
                            If igstRate = taxRow("GSTPercent").ToString And taxRow("Type").ToString = "IGST" Then
                                rowIndex = _itemsView.Rows.IndexOf(taxRow)
                                existingAmount = _itemsView.Rows(rowIndex)("Amount")

                                rateAmount = (CDec(itemRow("TotalPrice").ToString) * CDec(igstRate)) / 100
                                _igstTotal += rateAmount
                                rateAmount = rateAmount + existingAmount
                                _itemsView.Rows(rowIndex)("Amount") = Format(rateAmount, "0.00")
                            End If
                        Next
                    Else
                        Dim igstAmount As Decimal = (CDec(itemRow("TotalPrice").ToString) * CDec(igstRate)) / 100
                        _itemsView.Rows.Add("IGST", igstRate, "Add IGST (" & igstRate & "%)", Format(igstAmount, "0.00"))
                        _igstTotal += igstAmount
                    End If
                    isNewRate = True
                Else
                    Dim igstAmount As Decimal = (CDec(itemRow("TotalPrice").ToString) * CDec(igstRate)) / 100
                    _itemsView.Rows.Add("IGST", igstRate, "Add IGST (" & igstRate & "%)", Format(igstAmount, "0.00"))
                    _igstTotal += igstAmount

                End If
            End If
        Next


        ' Tax rows are sorted by rate, and ToTable replaces _itemsView with the sorted copy.
        ' Because of this, the CESS, TCS, ROUND OFF, SUBTOTAL and TOTAL rows are all added
        ' afterwards so they keep their fixed places.
        _itemsView.DefaultView.Sort = "GSTPercent ASC"
        _itemsView = _itemsView.DefaultView.ToTable()


        If _cessTotal > 0 Then
            _itemsView.Rows.Add("CESS", "", "Add Cess", Format(_cessTotal, "0.00"))
        End If

        If Defaults.ShowTax Then 'check tcs activated or not
            ' TCS is applied only when tax display is on and an entry past the first in the TCS
            ' combo is selected.
            If TcsComboBox.SelectedIndex > 0 Then
                Dim tcsRate As Decimal = Val(BillingData.GetTcsRate(TcsComboBox.SelectedValue))

                Dim tcsValue As Decimal = 0

                If tcsRate > 0 Then
                    ' TCS is charged on the subtotal plus the rounded tax and cess totals. For
                    ' example, 1000 + 90 + 90 at a 1% TCS rate gives 11.80.
                    tcsValue = (Val(_subTotal + Math.Round(_cgstTotal, 2) + Math.Round(_sgstTotal, 2) + Math.Round(_igstTotal, 2) + Math.Round(_cessTotal, 2)) * Convert.ToDouble(tcsRate) / 100)

                Else
                    tcsValue = 0
                End If

                ' The "N0" format rounds TCS to whole units, so 11.80 is stored and shown as 12.
                ' That whole figure is what enters the grand total.
                _tcsAmount = Format(tcsValue, "N0")
                _itemsView.Rows.Add("TCS", "", TcsComboBox.SelectedValue & " (+)", Format(tcsValue, "N0"))

            End If
        End If

        'round off
        Dim total As Decimal
        ' The total is the subtotal plus each tax total rounded to 2 places, plus TCS, minus the
        ' discount, plus the extra charge, then rounded to 2 places.
        total = _subTotal + Math.Round(_cgstTotal, 2) + Math.Round(_sgstTotal, 2) + Math.Round(_igstTotal, 2) + Math.Round(_cessTotal, 2) + Math.Round(_tcsAmount, 2)
        total = total - _discountAmount
        total = total + _extraCharge
        total = Math.Round(total, 2)
        If My.Forms.DashboardForm.RoundOffTotalBillAmount Then
            ' Decimal Math.Round rounds midpoints to even, so 1272.50 becomes 1272. The round-off
            ' row shows the gap without a sign, and the (+) or (-) label gives its direction. For
            ' example, 1271.80 gives Round Off (+) 0.20, and 1272.30 gives Round Off (-) 0.30.
            Dim roundedTotal As Long = Math.Round(total, 0)
            If roundedTotal < total Then
                _itemsView.Rows.Add("ROUND OFF", "", "Round Off (-)", Format(total - roundedTotal, "0.00"))
                ' _roundOffAmount receives the signed round-off, negative when the total was rounded
                ' down.
                _roundOffAmount = (total - roundedTotal) * -1
            End If
            If roundedTotal > total Then
                _itemsView.Rows.Add("ROUND OFF", "", "Round Off (+)", Format(roundedTotal - total, "0.00"))
                _roundOffAmount = roundedTotal - total
            End If
            ' _grandTotal receives the final note total that is shown in the TOTAL row.
            _grandTotal = roundedTotal
        Else
            _grandTotal = total
        End If

        ' SUBTOTAL is inserted at index 0 after everything else, so it always heads the summary,
        ' above the tax rows.
        Dim subTotalRow As DataRow
        subTotalRow = _itemsView.NewRow
        subTotalRow(0) = "SUBTOTAL"
        subTotalRow(1) = ""
        subTotalRow(2) = "Sub Total"
        subTotalRow(3) = Format(_subTotal, "0.00")
        _itemsView.Rows.InsertAt(subTotalRow, 0)
        _itemsView.Rows.Add("TOTAL", "", "TOTAL AMOUNT ", Format(_grandTotal, "0.00"))

        ' AutoGenerateColumns is off so that only the designer's columns show the bound
        ' _itemsView. Column 1 uses the en-IN culture for digit grouping.
        ItemGrid.AutoGenerateColumns = False

        'set separator to indian standard
        ItemGrid.Columns(1).DefaultCellStyle.FormatProvider = System.Globalization.CultureInfo.GetCultureInfo("en-IN")

        ItemGrid.DataSource = _itemsView
        ItemGrid.ClearSelection()
        ' Scrolling to the last row keeps the TOTAL line in view.
        ItemGrid.FirstDisplayedScrollingRowIndex = ItemGrid.RowCount - 1

    End Sub

    ''' <summary>
    ''' Follows the round-off and layout steps of RecalculateTaxes, but with the tax totals zeroed
    ''' and no tax, cess or TCS rows. The total is therefore the subtotal minus the discount plus
    ''' the extra charge, and it is not rounded to 2 places before round off.
    ''' </summary>
    Private Sub RecalculateTotalsWithoutTax()
        _cgstTotal = 0
        _igstTotal = 0
        _sgstTotal = 0
        _cessTotal = 0
        _roundOffAmount = 0

        _itemsView.Clear()

        _subTotal = 0
        For Each itemRow As DataRow In _itemsTable.Rows
            _subTotal += CDec(itemRow("TotalPrice").ToString)

        Next

        ' The tax totals were zeroed above, so they add nothing here. They stay in the sum so the
        ' formula matches RecalculateTaxes.
        Dim total As Decimal = _subTotal + _cgstTotal + _sgstTotal + _igstTotal

        total = total - _discountAmount
        total = total + _extraCharge

        If My.Forms.DashboardForm.RoundOffTotalBillAmount Then
            Dim roundedTotal As Long = Math.Round(total, 0)
            If roundedTotal < total Then
                _itemsView.Rows.Add("ROUND OFF", "", "Round Off (-)", Format(total - roundedTotal, "0.00"))
                _roundOffAmount = (total - roundedTotal) * -1
            End If
            If roundedTotal > total Then
                _itemsView.Rows.Add("ROUND OFF", "", "Round Off (+)", Format(roundedTotal - total, "0.00"))
                _roundOffAmount = roundedTotal - total
            End If
            _grandTotal = roundedTotal
        Else
            _grandTotal = total
        End If

        Dim subTotalRow As DataRow
        subTotalRow = _itemsView.NewRow
        subTotalRow(0) = "SUBTOTAL"
        subTotalRow(1) = ""
        subTotalRow(2) = "Sub Total"
        subTotalRow(3) = Format(_subTotal, "0.00")
        _itemsView.Rows.InsertAt(subTotalRow, 0)


        _itemsView.Rows.Add("TOTAL", "", "TOTAL AMOUNT ", Format(_grandTotal, "0.00"))

        ItemGrid.AutoGenerateColumns = False

        'set separator to indian standard
        ItemGrid.Columns(1).DefaultCellStyle.FormatProvider = System.Globalization.CultureInfo.GetCultureInfo("en-IN")
        ItemGrid.DataSource = _itemsView
        ItemGrid.ClearSelection()
        ItemGrid.FirstDisplayedScrollingRowIndex = ItemGrid.RowCount - 1
    End Sub

    ''' <summary>
    ''' Removes the selected item row and renumbers the rest. The change lives only in _itemsTable
    ''' until the document is saved, as the prompt tells the user.
    ''' </summary>
    Private Sub OnRemoveItemClick(ByVal sender As Object, ByVal e As EventArgs) Handles DeleteMenuItem.Click
        Dim serialNo As Integer
        Dim rowIndex As Integer
        ' With ConfirmActions off there is no prompt. With it on, any answer other than No goes
        ' ahead, and No is the default button.
        If Not My.Forms.DashboardForm.ConfirmActions OrElse MessageBox.Show("Are you sure to remove selected particular?" & Environment.NewLine & Environment.NewLine & "Note : You need to save this document to finalize this action.", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.No Then
            ' SelectedRowIndex must point to a row of _itemsTable, and the bound grid is assumed
            ' to show rows in table order.
            _itemsTable.Rows(SelectedRowIndex).Delete()

            serialNo = 1
            rowIndex = 0
            ' Serial numbers are rewritten as 1..n in table order: removing row 2 of 3 makes the
            ' old row 3 become 2. This keeps OnAddItemClick's count + 1 rule correct.
            For Each itemRow As DataRow In _itemsTable.Rows
                _itemsTable.Rows(rowIndex)("Id") = serialNo
                serialNo = serialNo + 1
                rowIndex = rowIndex + 1
            Next
            rowIndex = 0

            ItemsGridView.DataSource = _itemsTable
            ItemsGridView.ClearSelection()
            ' Recomputes the summary so the totals drop the removed line.
            UpdateGstColumns()

            MessageBox.Show("Selected Particular Removed!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

End Class
