' Keeps a supplier debit note's item grid and its tax summary grid in step with each other. Adding
' an item checks user rights and product details, works out its CGST/SGST/IGST rates and either
' appends a row to _itemsTable or merges it into a matching row. ApplyTaxModeToGrid runs after
' every change: it reads the transaction type, sets up the input controls and grid columns, and
' rebuilds _taxTable with either BuildGstTaxSummary or BuildNonGstTotals. Those builders reset and
' refill the shared totals (_subTotal, _cgstTotal, _amountBeforeTax, _igstTotal, _cessTotal,
' _purchaseTotal, _grandTotal, _grandTotal2), which also take in _discount and _additionalCharges.
' Removing an item renumbers the remaining Ids from 1 and then rebuilds the summary through the
' same path.
Partial Public Class SupplierDebitNoteForm
    Inherits System.Windows.Forms.Form

    Private Sub AddItemClick(sender As Object, e As EventArgs) Handles AddItemButton.Click
        ' Access is refused only when the user has neither the Add right nor the Update right on
        ' purchase debit notes; either one alone is enough.
        If UserRights.IsAllowed("purchase_debit_note", "Add") = False And UserRights.IsAllowed("purchase_debit_note", "Update") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If


        ' The item text must match an existing product name before anything else is read; on
        ' failure the product icon is shown, the message appears only when ConfirmActions is on,
        ' and focus returns to the item box.
        If DatabaseChecks.ProductNameExists(Trim(ItemTextBox.Text)) = False Then
            'show message here that item is not available
            If My.Forms.DashboardForm.AllowQuickProductAdd = True Then
                ProductErrorIcon.Visible = True
                If My.Forms.DashboardForm.ConfirmActions = True Then
                    MessageBox.Show(String.Format("Invalid Product Name '{0}'!!", Trim(ItemTextBox.Text)), "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            Else
                ProductErrorIcon.Visible = True
                If My.Forms.DashboardForm.ConfirmActions = True Then
                    MessageBox.Show(String.Format("Invalid Product Name '{0}'!!", Trim(ItemTextBox.Text)), "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            End If

            ItemTextBox.Focus()
            Exit Sub
        Else
            ProductErrorIcon.Visible = False
        End If

        ' A product that exists but is inactive is refused with a message every time, whatever
        ' ConfirmActions is set to.
        If DatabaseChecks.IsActiveProductName(Trim(ItemTextBox.Text)) = False Then
            MessageBox.Show(String.Format("Oops!! Item name '{0}' has been disabled by you. Please enable this item before using.", Trim(ItemTextBox.Text)), "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim name As String = Trim(ItemTextBox.Text)
        Dim itemId As String = BillingData.GetProductIdByName(Trim(ItemTextBox.Text))
        Dim itemVariation As String = Trim(UomComboBox.Text)
        Dim qty As String = Trim(QuantityBox.Text)
        ' Val reads only the leading numeric part, so a purchase price typed as "12.50x" is stored
        ' as "12.5", and text with no leading number becomes "0".
        Dim price As String = Val(Trim(PurchasePriceBox.Text)).ToString
        Dim totPrice As String = Trim(TotalPriceBox.Text)
        Dim ucode As String = BillingData.GetProductType(itemId)

        Dim productNameOrService As String = BillingData.GetProductTypeByName(name)

        ' These values come from the discount text box and the cess combo, and they are stored in
        ' the new row in that order.
        Dim hsn As String = Trim(ProductDiscountTextBox.Text)
        Dim brand As String = Trim(CessComboBox.Text)
        Dim descript As String = Trim(ProductDescriptionTextBox.Text)
        Dim note As String = String.Empty

        ' A zero quantity or zero total is treated like an empty field, so an entry with quantity
        ' "0" or total "0.00" is rejected and each failing field gets its error icon.
        If name = "" Or itemVariation = "" Or qty = "" Or price = "" Or totPrice = "" Or Val(totPrice) = 0.0 Or Val(qty) = 0.0 Then
            If itemVariation = "" Then
                UomErrorIcon.Visible = True
            Else
                UomErrorIcon.Visible = False
            End If

            If name = "" Then
                ProductErrorIcon.Visible = True
            Else
                ProductErrorIcon.Visible = False
            End If

            If qty = "" Or Val(qty) = 0.0 Then
                QuantityErrorIcon.Visible = True
            Else
                QuantityErrorIcon.Visible = False
            End If

            If price = "" Then
                PurchasePriceErrorIcon.Visible = True
            Else
                PurchasePriceErrorIcon.Visible = False
            End If

            If totPrice = "" Or Val(totPrice) = 0.0 Then
                AmountErrorIcon.Visible = True
            Else
                AmountErrorIcon.Visible = False
            End If

            If My.Forms.DashboardForm.ConfirmActions = True Then
                MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

            Exit Sub
        Else

            UomErrorIcon.Visible = False
            ProductErrorIcon.Visible = False
            QuantityErrorIcon.Visible = False
            PurchasePriceErrorIcon.Visible = False
            AmountErrorIcon.Visible = False

            ' The printed note is the name alone unless a description was typed; the description
            ' is then added on a new line when barcodes are shown or when the product allows
            ' printing its description.
            If Trim(ProductDescriptionTextBox.Text) = "" Then
                note = name
            Else
                If Defaults.ShowBarcode = True Then
                    note = name & Environment.NewLine & descript
                Else
                    If AppUtilities.IsPrintDescEnabled(itemId) = False Then
                        note = name
                    Else
                        note = name & Environment.NewLine & descript
                    End If
                End If
            End If

            Dim newId As Integer

            ' Both branches give Count + 1, so the first row gets Id 1; RemoveItemClick renumbers
            ' rows so that Ids stay continuous.
            If _itemsTable.Rows.Count <= 0 Then
                newId = 1
            Else
                newId = _itemsTable.Rows.Count + 1
            End If

            Dim cGSTPercent As String = String.Empty
            Dim sGSTPercent As String = String.Empty
            Dim IGSTPercent As String = String.Empty

            ' The product's stored rates come back as CGST, SGST and IGST at indexes 0, 1 and 2.
            Dim gstRatesList As String() = BillingData.GetProductTaxRatesByName(name)
            cGSTPercent = gstRatesList(0) 'GSTPercent1
            sGSTPercent = gstRatesList(1) 'GSTPercent2
            IGSTPercent = gstRatesList(2) 'IGST Percent

            ' When item tax is editable and a rate was chosen, it replaces the stored rates and is
            ' split evenly: 18 gives IGST 18, CGST 9 and SGST 9.
            If My.Forms.DashboardForm.ItemTaxEditable = True Then
                If ItemTaxComboBox.Text <> "" Then
                    IGSTPercent = Trim(ItemTaxComboBox.Text)

                    cGSTPercent = Math.Round(Val(IGSTPercent) / 2, 2)
                    sGSTPercent = cGSTPercent

                End If
            End If


            ' The apparel and footwear thresholds run after the editable-tax override, so they win
            ' over it: with a limit of 1000, a rate of 5 and a price of 999, the row gets IGST 5
            ' and CGST and SGST 2.5 each, while a price of 1001 keeps the earlier rates.
            If productNameOrService = "Product" Then
                If ucode = "Apparel" Then
                    If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty Then
                        If Val(Trim(PurchasePriceBox.Text)) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                            IGSTPercent = My.Forms.DashboardForm.ApparelTaxRate
                            cGSTPercent = Math.Round(Val(My.Forms.DashboardForm.ApparelTaxRate) / 2, 2)
                            sGSTPercent = cGSTPercent
                        End If
                    End If

                ElseIf ucode = "Footwear" Then
                    If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty Then
                        If Val(Trim(PurchasePriceBox.Text)) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                            IGSTPercent = My.Forms.DashboardForm.FootwearTaxRate
                            cGSTPercent = Math.Round(Val(My.Forms.DashboardForm.FootwearTaxRate) / 2, 2)
                            sGSTPercent = cGSTPercent
                        End If
                    End If


                End If
            End If

            ' Single quotes are doubled so that the description can sit inside the quoted literal
            ' of the Select filter below.
            descript = descript.Replace("'", "''")


            Dim overlapIndex As Integer = 0 'Default value
            ' Select returns the rows with the same item, price and description;
            ' FirstDisplayedOrDefault gives Nothing when none match, and IndexOf then returns -1.
            overlapIndex = _itemsTable.Rows.IndexOf(_itemsTable.Select(String.Format("ItemId = {0} and PurchasePrice = {1} and Description = '{2}'", itemId, price, descript)).FirstOrDefault)

            ' The quote doubling is undone before the row is stored, so the table holds the
            ' description as typed; the array must follow _itemsTable's column order.
            If overlapIndex < 0 Then
                descript = descript.Replace("''", "'")
                _itemsTable.Rows.Add(
                        New Object() {newId, itemId, name, itemVariation, qty, price, totPrice, cGSTPercent, sGSTPercent, IGSTPercent, brand, hsn, descript, note}
                        )
            Else
                ' A repeat entry is merged instead of added: existing Qty 2 and TotalPrice 200
                ' plus a new 3 and 300 give 5 and 500, and the unit, rates and note of the
                ' existing row stay as they were.
                If My.Forms.DashboardForm.DecimalQuantityEnabled = True Then
                    _itemsTable.Rows(overlapIndex)("Qty") = Decimal.Add(qty, _itemsTable.Rows(overlapIndex)("Qty"))
                Else
                    _itemsTable.Rows(overlapIndex)("Qty") = CInt(qty) + CInt(_itemsTable.Rows(overlapIndex)("Qty"))
                End If

                ' TotalPrice is summed separately from Qty, so the merged total is the sum of both
                ' line totals and is not recomputed from price times quantity.
                _itemsTable.Rows(overlapIndex)("TotalPrice") = Decimal.Add(totPrice, _itemsTable.Rows(overlapIndex)("TotalPrice"))
            End If

            ItemsGrid2.DataSource = _itemsTable
            ItemsGrid2.ClearSelection()

            ClearItemInputs()
            ' The tax summary is rebuilt from the whole item table after each add, so no totals
            ' are updated in place.
            ApplyTaxModeToGrid()
            CodeTextBox.Focus()
            CodeTextBox.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Sets up the input controls and grid columns for the selected transaction type and rebuilds
    ''' the summary; a type that is none of the three listed leaves both untouched.
    ''' </summary>
    Private Sub ApplyTaxModeToGrid()
        If TransactionTypeBox.SelectedItem.ToString = "Non GST" OrElse TransactionTypeBox.SelectedItem.ToString = "Bill of Supply" Then
            CessComboBox.Enabled = False
            CessComboBox.TabStop = False
            CessComboBox.Text = ""

            ItemTaxComboBox.Enabled = False
            ItemTaxComboBox.TabStop = False
            ItemTaxComboBox.Text = ""

            ' Tax columns 6 and 7 are hidden for untaxed documents, and column 1 grows from 332 to
            ' 482 to fill the 150 pixels they leave.
            ItemsGrid2.Columns(6).Visible = False
            ItemsGrid2.Columns(7).Visible = False

            ItemsGrid2.Columns(1).Width = 482

            BuildNonGstTotals()
        End If

        ' In GST mode the cess and tax inputs are enabled only when the dashboard allows them.
        If TransactionTypeBox.SelectedItem.ToString = "GST" Then
            If My.Forms.DashboardForm.GstCessEnabled = True Then
                CessComboBox.Enabled = True
            End If

            If My.Forms.DashboardForm.ItemTaxEditable = True Then
                ItemTaxComboBox.Enabled = True
            End If

            ' When an item is still typed in, the tax combo is refilled with that product's stored
            ' IGST rate (index 2).
            If Trim(ItemTextBox.Text) <> "" Then
                Dim gstRateslIST As String()
                gstRateslIST = BillingData.GetProductTaxRatesByName(Trim(ItemTextBox.Text))
                ItemTaxComboBox.Text = gstRateslIST(2)
            End If

            ItemsGrid2.Columns(6).Visible = True
            ItemsGrid2.Columns(7).Visible = True

            ItemsGrid2.Columns(1).Width = 332
            BuildGstTaxSummary()
        End If
    End Sub

    ''' <summary>
    ''' Empties every item entry field, which is needed after a successful add so the next entry
    ''' starts blank.
    ''' </summary>
    Private Sub ClearItemInputs()
        ItemTextBox.Text = ""
        ItemTaxComboBox.Text = ""
        ProductDescriptionTextBox.Text = ""
        UomComboBox.Text = ""
        QuantityBox.Text = ""
        PurchasePriceBox.Text = ""
        TotalPriceBox.Text = ""
        ProductDiscountTextBox.Text = ""
        CessComboBox.Text = ""
    End Sub

    ''' <summary>
    ''' Rebinds the item grid and recomputes all totals, so other code can call it after changing
    ''' _itemsTable.
    ''' </summary>
    Public Sub RefreshItemGrid()
        ItemsGrid2.DataSource = _itemsTable
        ItemsGrid2.ClearSelection()

        ApplyTaxModeToGrid()
    End Sub

    ''' <summary>
    ''' Rebuilds _taxTable from scratch: one row for each distinct rate and type, then cess, TCS and
    ''' round-off rows, with Sub Total inserted first and TOTAL added last.
    ''' </summary>
    Private Sub BuildGstTaxSummary()
        _cgstTotal = 0.0
        _igstTotal = 0.0
        _amountBeforeTax = 0.0
        _cessTotal = 0.0
        _grandTotal2 = 0.0
        _purchaseTotal = 0.0
        ' The totals and the summary table are reset on each call, so running it twice gives the
        ' same result.
        _taxTable.Clear()

        Dim cGSTrATE As String = String.Empty
        Dim sGSTrATE As String = String.Empty
        Dim IGSTPercent As String = String.Empty
        Dim cESSrATE As String = String.Empty

        Dim rate1Exist As Boolean = False
        rate1Exist = True

        Dim oldIndex As Integer = 0

        ' _subTotal sums every item's TotalPrice before any tax; the tax branches also add up each
        ' row's amounts.
        _subTotal = 0.0

        For Each dr As DataRow In _itemsTable.Rows
            _subTotal += CDec(dr("TotalPrice").ToString())

            ' _isSameState chooses the split: within the same state each item adds to CGST and
            ' SGST rows, and otherwise to IGST rows.
            If _isSameState = True Then
                cGSTrATE = dr("CGSTRate").ToString()
                sGSTrATE = dr("SGSTRate").ToString()

                cESSrATE = dr("CessRate").ToString()

                'CESS individual cal
                If Val(cESSrATE) > 0 Then
                    ' Cess is worked out per item and summed, for example 1000 at 12 percent adds
                    ' 120; it appears as one CESS row after sorting.
                    Dim cess As Decimal = Decimal.Divide(Decimal.Multiply(dr("TotalPrice").ToString(), cESSrATE), 100)
                    _cessTotal += cess
                End If

                ' Rates are compared as text, so an existing rate row is found only when its
                ' GSTPercent text matches the item's rate exactly.
                If _taxTable.Rows.Count > 0 Then
                    For Each row2 As DataRow In _taxTable.Rows
                        ' rate1Exist is switched to False when a matching CGST or SGST row is
                        ' found; it is set back to True after each item.
                        If cGSTrATE = row2("GSTPercent").ToString() And row2("Type").ToString() = "CGST" Then
                            rate1Exist = False
                        End If

                        If sGSTrATE = row2("GSTPercent").ToString() And row2("Type").ToString() = "SGST" Then
                            rate1Exist = False
                        End If
                    Next

                    If rate1Exist = False Then
                        For Each dr2 As DataRow In _taxTable.Rows
                            If cGSTrATE = dr2("GSTPercent").ToString() And dr2("Type").ToString() = "CGST" Then
                                oldIndex = _taxTable.Rows.IndexOf(dr2)

                                Dim oldNum As Decimal = _taxTable.Rows(oldIndex)("Amount")
                                ' Two items of 1000 and 500 at CGST 9 give a CGST 9 row of 90.00,
                                ' which then becomes 135.00; _cgstTotal reaches 135.
                                Dim cGST As Decimal = Decimal.Divide(Decimal.Multiply(dr("TotalPrice").ToString(), cGSTrATE), 100)
                                _cgstTotal += cGST

                                cGST = Decimal.Add(cGST, oldNum)

                                ' The row's Amount is written rounded to two places after each
                                ' item, while _cgstTotal keeps full precision until the grand
                                ' total rounds it.
                                _taxTable.Rows(oldIndex)("Amount") = Format(cGST, "0.00")
                            End If

                            If sGSTrATE = dr2("GSTPercent").ToString() And dr2("Type").ToString() = "SGST" Then
                                oldIndex = _taxTable.Rows.IndexOf(dr2)

                                Dim oldNum As Decimal = _taxTable.Rows(oldIndex)("Amount")
                                Dim sGST As Decimal = Decimal.Divide(Decimal.Multiply(dr("TotalPrice").ToString(), sGSTrATE), 100)
                                ' The SGST running total is kept in _amountBeforeTax, which the
                                ' grand total adds as the SGST share.
                                _amountBeforeTax += sGST

                                sGST = Decimal.Add(sGST, oldNum)

                                _taxTable.Rows(oldIndex)("Amount") = Format(sGST, "0.00")
                            End If
                        Next
                    Else
                        ' No row matched this item's rates, so new CGST and SGST rows are added
                        ' with labels such as "Add CGST (9%)".
                        Dim cGST As Decimal = Decimal.Divide(Decimal.Multiply(dr("TotalPrice").ToString(), cGSTrATE), 100)
                        _taxTable.Rows.Add(New Object() {
                            "CGST", cGSTrATE, "Add CGST (" & cGSTrATE & "%)", Format(cGST, "0.00")
                            })
                        _cgstTotal += cGST

                        Dim sGST As Decimal = Decimal.Divide(Decimal.Multiply(dr("TotalPrice").ToString(), sGSTrATE), 100)
                        _taxTable.Rows.Add(New Object() {
                            "SGST", sGSTrATE, "Add SGST (" & sGSTrATE & "%)", Format(sGST, "0.00")
                            })
                        _amountBeforeTax += sGST
                    End If

                    ' Resetting the flag here lets the next item run its own lookup.
                    rate1Exist = True
                Else
                    'New Rate
                    Dim cGST As Decimal = Decimal.Divide(Decimal.Multiply(dr("TotalPrice").ToString(), cGSTrATE), 100)
                    ' The first item always creates the first rate rows, because there is nothing
                    ' yet to merge into.
                    _taxTable.Rows.Add(New Object() {
                        "CGST", cGSTrATE, "Add CGST (" & cGSTrATE & "%)", Format(cGST, "0.00")
                        })
                    _cgstTotal += cGST

                    Dim sGST As Decimal = Decimal.Divide(Decimal.Multiply(dr("TotalPrice").ToString(), sGSTrATE), 100)
                    _taxTable.Rows.Add(New Object() {
                        "SGST", sGSTrATE, "Add SGST (" & sGSTrATE & "%)", Format(sGST, "0.00")
                        })
                    _amountBeforeTax += sGST
                End If

            Else
                ' The inter-state branch follows the same find-or-add pattern with a single IGST
                ' row per rate.
                IGSTPercent = dr("IGSTRate").ToString()

                cESSrATE = dr("CessRate").ToString()
                'CESS individual cal
                If Val(cESSrATE) > 0 Then
                    Dim cess As Decimal = Decimal.Divide(Decimal.Multiply(dr("TotalPrice").ToString(), cESSrATE), 100)
                    _cessTotal += cess
                End If

                ' An item at IGST 18 adds to an existing "IGST" row with GSTPercent "18" if there
                ' is one, and otherwise adds a new row.
                If _taxTable.Rows.Count > 0 Then
                    For Each row2 As DataRow In _taxTable.Rows
                        If IGSTPercent = row2("GSTPercent").ToString() And row2("Type").ToString() = "IGST" Then
                            rate1Exist = False
                        End If
                    Next

                    If rate1Exist = False Then
                        For Each dr2 As DataRow In _taxTable.Rows
                            If IGSTPercent = dr2("GSTPercent").ToString() And dr2("Type").ToString() = "IGST" Then
                                oldIndex = _taxTable.Rows.IndexOf(dr2)

                                Dim oldNum As Decimal = _taxTable.Rows(oldIndex)("Amount")
                                Dim iGST As Decimal = Decimal.Divide(Decimal.Multiply(dr("TotalPrice").ToString(), IGSTPercent), 100)
                                _igstTotal += iGST

                                iGST = Decimal.Add(iGST, oldNum)

                                _taxTable.Rows(oldIndex)("Amount") = Format(iGST, "0.00")
                            End If
                        Next
                    Else
                        Dim iGST As Decimal = Decimal.Divide(Decimal.Multiply(dr("TotalPrice").ToString(), IGSTPercent), 100)
                        _taxTable.Rows.Add(New Object() {
                            "IGST", IGSTPercent, "Add IGST (" & IGSTPercent & "%)", Format(iGST, "0.00")
                            })
                        _igstTotal += iGST
                    End If

                    rate1Exist = True
                Else
                    Dim iGST As Decimal = Decimal.Divide(Decimal.Multiply(dr("TotalPrice").ToString(), IGSTPercent), 100)
                    _taxTable.Rows.Add(New Object() {
                        "IGST", IGSTPercent, "Add IGST (" & IGSTPercent & "%)", Format(iGST, "0.00")
                        })
                    _igstTotal += iGST
                End If

            End If
        Next

        ' The rate rows are sorted by GSTPercent, and _taxTable is replaced by a new sorted table,
        ' so the rows added after this come after the sorted block.
        _taxTable.DefaultView.Sort = "GSTPercent ASC"
        _taxTable = _taxTable.DefaultView.ToTable()

        'CESS Total Calc
        If _cessTotal > 0 Then
            ' One CESS row carries the summed cess of all items; when no item has cess, no row is
            ' added.
            _taxTable.Rows.Add(New Object() {
                "CESS", "", "Add Cess", Format(_cessTotal, "0.00")
                })
        End If

        ' TCS applies only when taxes are shown and a TCS entry other than the first list position
        ' is selected.
        If Defaults.ShowTax = True Then
            If TcsComboBox.SelectedIndex > 0 Then
                ' The rate is looked up from the selected value; Val turns an empty or non-numeric
                ' result into 0, and that leads to a TCS amount of 0.
                Dim tcsRate As Decimal = Val(BillingData.GetTcsRate(TcsComboBox.SelectedValue))

                Dim tcsAmount As Decimal = 0.0

                If tcsRate > 0 Then
                    ' TCS is charged on the subtotal plus the rounded taxes and cess, before
                    ' discount and additional charges: 1770 at 1 percent gives 17.70.
                    tcsAmount = Val(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(_subTotal, Math.Round(_cgstTotal, 2)), Math.Round(_amountBeforeTax, 2)), Math.Round(_igstTotal, 2)), Math.Round(_cessTotal, 2))) * tcsRate / 100
                Else
                    tcsAmount = 0
                End If

                ' Formatting with N0 rounds the TCS to a whole amount, so 17.70 is carried as 18;
                ' _purchaseTotal keeps its zero reset when TCS does not apply.
                _purchaseTotal = Format(tcsAmount, "N0")

                _taxTable.Rows.Add(New Object() {
                "TCS", "", TcsComboBox.SelectedValue & " (+)", Format(tcsAmount, "N0")
                })
            End If
        End If

        ' Grand total = subtotal + CGST + SGST share + IGST + cess + TCS, each rounded to two
        ' places, for example 1500 + 135 + 135 = 1770.
        Dim gtotal As Decimal = Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Add(_subTotal, Math.Round(_cgstTotal, 2)), Math.Round(_amountBeforeTax, 2)), Math.Round(_igstTotal, 2)), Math.Round(_cessTotal, 2)), Math.Round(_purchaseTotal, 2))

        ' The discount is taken off after TCS, so it does not lower the TCS base.
        gtotal = Decimal.Subtract(gtotal, _discount)
        gtotal = Decimal.Add(gtotal, _additionalCharges)
        gtotal = Math.Round(gtotal, 2)

        If My.Forms.DashboardForm.RoundOffTotalBillAmount = True Then
            ' Math.Round on a Decimal rounds half to even, so 1191.40 becomes 1191 with "Round Off
            ' (-)" 0.40, 1191.60 becomes 1192 with "Round Off (+)" 0.40, and 1190.50 becomes 1190
            ' while 1191.50 becomes 1192. When the total is already whole, no round-off row is
            ' added and _grandTotal2 stays at the zero set above.
            Dim nearest As Long = Math.Round(gtotal, 0)
            If nearest < gtotal Then
                _taxTable.Rows.Add(New Object() {
                    "ROUND OFF", "", "Round Off (-)", Format((gtotal - nearest), "0.00")
                    })
                ' _grandTotal2 holds the signed round-off adjustment: negative when the total was
                ' rounded down and positive when it was rounded up.
                _grandTotal2 = (gtotal - nearest) * -1
            End If

            If nearest > gtotal Then
                _taxTable.Rows.Add(New Object() {
                    "ROUND OFF", "", "Round Off (+)", Format((nearest - gtotal), "0.00")
                    })
                _grandTotal2 = nearest - gtotal
            End If

            _grandTotal = nearest
        Else
            _grandTotal = gtotal
        End If

        'SUB TOTAL 
        Dim sr As DataRow = _taxTable.NewRow()
        ' The Sub Total row is inserted at position 0 only after sorting and appending, so it
        ' always appears first.
        sr(0) = "SUBTOTAL"
        sr(1) = ""
        sr(2) = "Sub Total"
        sr(3) = Format(_subTotal, "0.00")
        _taxTable.Rows.InsertAt(sr, 0)

        ' TOTAL is added last and shows _grandTotal, which is the rounded or unrounded amount
        ' depending on the round-off setting.
        _taxTable.Rows.Add(New Object() {"TOTAL", "", "TOTAL AMOUNT ", Format(_grandTotal, "0.00")})

        ItemsGrid.AutoGenerateColumns = False
        ItemsGrid.Columns(1).DefaultCellStyle.FormatProvider = System.Globalization.CultureInfo.GetCultureInfo("en-IN")
        ItemsGrid.DataSource = _taxTable
        ItemsGrid.ClearSelection()
        ' Scrolls the summary grid so that its last row, the TOTAL, is visible.
        ItemsGrid.FirstDisplayedScrollingRowIndex = ItemsGrid.RowCount - 1
    End Sub

    ''' <summary>
    ''' Builds the summary for untaxed documents: the tax totals are zeroed, so the grand total is
    ''' only the subtotal minus the discount plus additional charges, with an optional round-off.
    ''' </summary>
    Private Sub BuildNonGstTotals()
        _cgstTotal = 0.0
        _igstTotal = 0.0
        _amountBeforeTax = 0.0
        _cessTotal = 0.0
        _grandTotal2 = 0.0
        _taxTable.Clear()

        _subTotal = 0.0

        For Each dr As DataRow In _itemsTable.Rows
            _subTotal += CDec(dr("TotalPrice").ToString())
        Next

        ' The tax terms added here are the zeros set above, so gtotal equals _subTotal at this
        ' point.
        Dim gtotal As Decimal = Decimal.Add(Decimal.Add(Decimal.Add(_subTotal, _cgstTotal), _amountBeforeTax), _igstTotal)

        gtotal = Decimal.Subtract(gtotal, _discount)
        gtotal = Decimal.Add(gtotal, _additionalCharges)

        ' Round-off works as in the GST summary, but gtotal is not first rounded to two places
        ' here.
        If My.Forms.DashboardForm.RoundOffTotalBillAmount = True Then
            Dim nearest As Long = Math.Round(gtotal, 0)
            If nearest < gtotal Then
                _taxTable.Rows.Add(New Object() {
                    "ROUND OFF", "", "Round Off (-)", Format((gtotal - nearest), "0.00")
                    })
                _grandTotal2 = (gtotal - nearest) * -1
            End If

            If nearest > gtotal Then
                _taxTable.Rows.Add(New Object() {
                    "ROUND OFF", "", "Round Off (+)", Format((nearest - gtotal), "0.00")
                    })
                _grandTotal2 = nearest - gtotal
            End If

            _grandTotal = nearest
        Else
            _grandTotal = gtotal
        End If

        'SUB TOTAL 
        Dim sr As DataRow = _taxTable.NewRow()
        sr(0) = "SUBTOTAL"
        sr(1) = ""
        sr(2) = "Sub Total"
        sr(3) = Format(_subTotal, "0.00")
        _taxTable.Rows.InsertAt(sr, 0)

        _taxTable.Rows.Add(New Object() {"TOTAL", "", "TOTAL AMOUNT ", Format(_grandTotal, "0.00")})

        ItemsGrid.AutoGenerateColumns = False
        ItemsGrid.Columns(1).DefaultCellStyle.FormatProvider = System.Globalization.CultureInfo.GetCultureInfo("en-IN")
        ItemsGrid.DataSource = _taxTable
        ItemsGrid.ClearSelection()
        ItemsGrid.FirstDisplayedScrollingRowIndex = ItemsGrid.RowCount - 1
    End Sub

    ''' <summary>
    ''' Removes the grid row at SelectedRowIndex, renumbers the remaining items and rebuilds the
    ''' summary.
    ''' </summary>
    Private Sub RemoveItemClick(sender As Object, e As EventArgs) Handles DeleteMenuItem.Click
        If My.Forms.DashboardForm.ConfirmActions = True Then
            ' The confirmation defaults to No (Button2), so pressing Enter keeps the row.
            If MessageBox.Show("Are you sure to remove selected particular?" & Environment.NewLine & Environment.NewLine & "Note : You need to save this document to finalize this action.", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If

        ' Delete only marks the row in the DataTable; the change is stored when the document is
        ' saved.
        _itemsTable.Rows(SelectedRowIndex).Delete()

        Dim tempD As Integer = 1
        Dim tempLoop As Integer = 0

        ' Ids are renumbered from 1 by position, so removing the second of three rows turns Ids 1
        ' and 3 into 1 and 2, the form AddItemClick relies on for its next Id.
        For Each dr As DataRow In _itemsTable.Rows
            _itemsTable.Rows(tempLoop)("Id") = tempD
            tempD += 1
            tempLoop += 1
        Next

        tempLoop = 0

        ItemsGrid2.DataSource = _itemsTable
        ItemsGrid2.ClearSelection()
        ApplyTaxModeToGrid()

        MessageBox.Show("Selected Particular Removed!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
End Class
