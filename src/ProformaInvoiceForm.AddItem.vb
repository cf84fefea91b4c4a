' Validates the product entry controls and adds a line to the invoice's backing table
' dtCloneTable, or merges it into a matching line, then rebinds ItemsGrid and resets the entry
' controls. AddItemClick checks user rights, that the product exists and is active, and the
' required fields. It then works out the discounted unit price, the printed description and the
' tax split before looking for a row with the same item, sale price, description and UoM. After a
' successful add, ClearInputs empties the entry controls and clears the entry flags, and
' ApplyGstColumns sets tax columns and combos by document type and rebuilds totals.
' RefreshItemsGrid offers the same rebind without touching the inputs.
Partial Public Class ProformaInvoiceForm
    Inherits Form

#Region " Grid Store Data Table "
    '-- Create Data Table to Store Grid Values --
#End Region

#Region " Global Variables Declaration "
    ''' <summary>
    ''' Together with _codeEntered and _lastCode, this flag is cleared after every successful add,
    ''' so the next entry starts with no product or code carried over.
    ''' </summary>
    Dim _productSelected As Boolean
    Dim _codeEntered As Boolean
    Dim _lastCode As String
    ''' <summary>
    ''' Cleared in ClearInputs while the UoM change handler is detached.
    ''' </summary>
    Dim _uomSelected As Boolean

#End Region

#Region " 3. Add Product Detail to Grid Table "
    '-- Add Inwarded Product To Grid Table --
    Private Sub AddItemClick(sender As Object, e As EventArgs) Handles AddButton.Click
        ' Access is denied only when the user has neither the Add nor the Update right; either one
        ' is enough to add items.
        If UserRights.IsAllowed("proforma_invoice", "Add") = False And UserRights.IsAllowed("proforma_invoice", "Update") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        'Check invalid name
        If DatabaseChecks.ProductNameExists(Trim(ItemTextBox.Text)) = False Then
            ' Both settings of AllowQuickProductAdd end the same way: the error icon is shown, a
            ' warning may appear, and focus returns to the item box.
            If My.Forms.DashboardForm.AllowQuickProductAdd Then
                ErrorProductIcon.Visible = True
                ' The icon is shown either way; the message box appears only when ConfirmActions
                ' is on.
                If My.Forms.DashboardForm.ConfirmActions Then
                    MessageBox.Show(String.Format("Invalid Product Name '{0}'!!", Trim(ItemTextBox.Text)), "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
                ItemTextBox.Focus()
                Exit Sub
            Else
                ErrorProductIcon.Visible = True
                If My.Forms.DashboardForm.ConfirmActions Then
                    MessageBox.Show(String.Format("Invalid Product Name '{0}'!!", Trim(ItemTextBox.Text)), "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
                ItemTextBox.Focus()
                Exit Sub
            End If
        Else
            ErrorProductIcon.Visible = False
        End If

        If DatabaseChecks.IsActiveProductName(Trim(ItemTextBox.Text)) = False Then
            MessageBox.Show(String.Format("Oops!! Item name '{0}' has been disabled by you. Please enable this item before using.", Trim(ItemTextBox.Text)), "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        '-- Assign Grid Values --
        Dim itName = Trim(ItemTextBox.Text)
        ' itMrp holds the UoM combo text, not the MRP box, and may be swapped for the first UoM
        ' entry below.
        Dim itMrp = Trim(UomComboBox.Text)
        Dim qty = Trim(QuantityTextBox.Text)
        Dim billPrice = Trim(SalePriceTextBox.Text)
        Dim disc = Trim(ProductDiscountTextBox.Text)
        Dim totPrice = Trim(TotalPriceTextBox.Text)
        Dim desc = Trim(ProductDescriptionTextBox.Text)
        Dim desc1 As String = String.Empty
        Dim uIPrice As String = String.Empty
        ' The value in the MRP box is stored as the purchase-price column, converted with
        ' CDec(Val()).
        Dim purcPrice = Trim(MrpTextBox.Text)
        Dim indentNo = Trim(CessComboBox.Text)
        ' gMrp and gQty keep the UoM and quantity exactly as entered, while itMrp and qty may be
        ' converted below. gMrp also keys the duplicate-row lookup.
        Dim gMrp = Trim(UomComboBox.Text)
        Dim gQty = Trim(QuantityTextBox.Text)
        Dim itmId As String

        ' Val returns 0 for non-numeric text, so a non-numeric price or quantity fails here too.
        ' Discount and description are optional.
        If itName = "" OrElse itMrp = "" OrElse qty = "" OrElse billPrice = "" OrElse totPrice = "" OrElse (Val(billPrice) = 0) OrElse (Val(qty) = 0) Then
            ' Each icon is set on its own so that every missing field is flagged in one pass.
            If itMrp = "" Then
                UoMErrorIcon.Visible = True
            Else
                UoMErrorIcon.Visible = False
            End If

            If itName = "" Then
                ErrorProductIcon.Visible = True
            Else
                ErrorProductIcon.Visible = False
            End If

            If (qty = "") Or (CDec(Val(qty)) <= 0) Then
                ErrorQuantityIcon.Visible = True
            Else
                ErrorQuantityIcon.Visible = False
            End If

            If (billPrice = "") Or (CDec(Val(billPrice)) <= 0) Then
                ErrorSalePriceIcon.Visible = True
            Else
                ErrorSalePriceIcon.Visible = False
            End If

            If My.Forms.DashboardForm.ConfirmActions Then
                MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            Exit Sub

        Else
            UoMErrorIcon.Visible = False
            ErrorProductIcon.Visible = False
            ErrorQuantityIcon.Visible = False
            ErrorSalePriceIcon.Visible = False

            ' The id comes back as a string and is only converted with CInt when a new row is
            ' stored.
            itmId = BillingData.GetProductIdByName(itName)
            BillingData.IsSerialTracked(itmId)

            Dim itmCat = BillingData.GetProductType(itmId)
            Dim itTp = BillingData.GetProductTypeByName(itName)
            ' With the second UoM selected, the line is stored under the first UoM and the
            ' quantity is divided by the conversion factor, rounded to 3 places. For example, 25
            ' with a factor of 12 gives 2.083. A factor of 0 or below leaves the quantity as
            ' entered.
            If Defaults.ShowLogo And UomComboBox.SelectedIndex = 1 Then 'Finding Barcode
                itMrp = UomComboBox.GetItemText(UomComboBox.Items(0))

                Dim itBQty = BillingData.GetConversionFactor(itmId)
                If Val(itBQty) > 0 Then
                    qty = Math.Round(Val(qty) / Val(itBQty), 3)
                End If
            End If

            '-- Finding Item Unit Price
            Dim unitPrice As Decimal
            ' For example, a price of 200 with a 10% discount gives 200 - 20 = 180. This
            ' discounted price is what the tax price limits below are compared against.
            If disc = String.Empty OrElse Val(disc) = 0 Then
                uIPrice = billPrice
            Else
                unitPrice = Val(billPrice) * Val(disc) / 100
                unitPrice = Val(billPrice) - unitPrice
                uIPrice = Math.Round(unitPrice, 2)
            End If

            '-- Set desc value 
            If Trim(ProductDescriptionTextBox.Text) = "" Then
                desc1 = itName
            Else
                If Defaults.ShowBarcode = False Then
                    If AppUtilities.IsPrintDescEnabled(itmId) = False Then
                        desc1 = itName
                    Else
                        desc1 = itName & Environment.NewLine & desc
                    End If
                Else
                    desc1 = itName & Environment.NewLine & desc
                End If
            End If

            '-- Add New Row Id
            Dim rCount As Integer
            ' The serial number is the current row count plus one, so the first line is 1.
            If dtCloneTable.Rows.Count <= 0 Then
                rCount = 1
            Else
                rCount = dtCloneTable.Rows.Count + 1
            End If

            Dim cGst, sgst, igst As String
            ' The returned array is read in the order CGST, SGST, IGST.
            Dim ItGstArr = BillingData.GetProductTaxRatesByName(itName)
            cGst = ItGstArr(0)
            sgst = ItGstArr(1)
            igst = ItGstArr(2)

            ' A typed rate replaces the product's rates and is split evenly, so 18 gives 9 and 9.
            If My.Forms.DashboardForm.ItemTaxEditable Then
                If ItemTaxComboBox.Text <> "" Then
                    igst = Trim(ItemTaxComboBox.Text)
                    cGst = Math.Round(Val(igst) / 2, 2)
                    sgst = cGst
                End If
            End If

            '-- Grabbing Offer Value
            If itTp = "Product" Then
                If itmCat = "Apparel" Then
                    If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty Then
                        If Val(uIPrice) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                            igst = My.Forms.DashboardForm.ApparelTaxRate
                            cGst = Math.Round(Val(My.Forms.DashboardForm.ApparelTaxRate) / 2, 2)
                            sgst = cGst
                        End If
                    End If
                Else
                    If itmCat = "Footwear" Then
                        If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty Then
                            If Val(uIPrice) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                igst = My.Forms.DashboardForm.FootwearTaxRate
                                cGst = Math.Round(Val(My.Forms.DashboardForm.FootwearTaxRate) / 2, 2)
                                sgst = cGst
                            End If
                        End If
                    End If
                End If
            End If


            ' Single quotes are doubled so the description can sit inside a quoted literal in the
            ' Select filter. They are restored before the row is stored.
            desc = desc.Replace("'", "''")

            '-- Verifying existing grid row

            Dim nRow As Integer = 0
            ' The sale price is formatted with the invariant culture so the filter always sees a
            ' dot as the decimal separator. When no row matches, FirstOrDefault gives Nothing and
            ' IndexOf returns -1.
            nRow = dtCloneTable.Rows.IndexOf(dtCloneTable.Select(String.Format("ItemId = {0} and SalePrice = {1} and Description = '{2}' and UIUoM = '{3}'", itmId, CDec(Val(billPrice)).ToString(System.Globalization.CultureInfo.InvariantCulture), desc, gMrp.Replace("'", "''"))).FirstOrDefault)
            If nRow < 0 Then
                desc = desc.Replace("''", "'")
                ' Values are positional, so their order must match the table's columns.
                dtCloneTable.Rows.Add(rCount, CInt(itmId), itName, itMrp, qty, CDec(billPrice), totPrice, cGst, sgst, igst, disc, desc, desc1, CDec(Val(purcPrice)), indentNo, gMrp, gQty)

            Else

                ' Qty and UIQty are summed separately because Qty may be converted while UIQty
                ' holds entered quantities. Without decimal quantities, UIQty passes through CInt
                ' before adding.
                If My.Forms.DashboardForm.DecimalQuantityEnabled Then
                    dtCloneTable.Rows(nRow).Item("Qty") = Decimal.Add(CDec(qty), dtCloneTable.Rows(nRow).Item("Qty"))
                    dtCloneTable.Rows(nRow).Item("UIQty") = Decimal.Add(CDec(gQty), dtCloneTable.Rows(nRow).Item("UIQty"))
                Else
                    dtCloneTable.Rows(nRow).Item("Qty") = CDec(qty) + CDec(dtCloneTable.Rows(nRow).Item("Qty"))
                    dtCloneTable.Rows(nRow).Item("UIQty") = CInt(gQty) + CInt(dtCloneTable.Rows(nRow).Item("UIQty"))
                End If

                ' The new total is added to the row's total, for example 360 + 180 = 540. Price,
                ' tax and discount keep the values of the first entry.
                dtCloneTable.Rows(nRow).Item("TotalPrice") = Decimal.Add(CDec(totPrice), dtCloneTable.Rows(nRow).Item("TotalPrice"))

            End If


            '-- Assign Grid Data Source --
            ItemsGrid.DataSource = dtCloneTable
            ItemsGrid.ClearSelection()
            ' Scrolls so the last row, which may be the one just added, is in view.
            ItemsGrid.FirstDisplayedScrollingRowIndex = ItemsGrid.RowCount - 1

            '-- Clear Items --
            ClearInputs()
            _codeEntered = False
            _productSelected = False
            _lastCode = String.Empty
            ' Runs after ClearInputs, so the item box is empty and the tax combo is not refilled.
            ' Only the columns and totals are refreshed.
            ApplyGstColumns()
            CodeTextBox.Text = ""
            CodeTextBox.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Rebinds the table and refreshes tax columns and totals without scrolling or clearing the
    ''' entry controls.
    ''' </summary>
    Friend Sub RefreshItemsGrid()

        '-- Assign Grid Data Source --
        ItemsGrid.DataSource = dtCloneTable
        ItemsGrid.ClearSelection()
        ApplyGstColumns()

    End Sub

    '-- Clear Values --
    Private Sub ClearInputs()
        ItemTextBox.Text = ""
        ItemTaxComboBox.Text = ""
        ' Detached so that a selection change caused by clearing the UoM text does not run
        ' ProcessQuantityChange. It is reattached right after.
        RemoveHandler UomComboBox.SelectedIndexChanged, AddressOf ProcessQuantityChange
        _uomSelected = False
        UomComboBox.Text = ""
        AddHandler UomComboBox.SelectedIndexChanged, AddressOf ProcessQuantityChange
        MrpTextBox.Text = ""
        QuantityTextBox.Text = ""
        SalePriceTextBox.Text = ""
        ProductDiscountTextBox.Text = ""
        TotalPriceTextBox.Text = ""
        ProductDescriptionTextBox.Text = ""
        CodeTextBox.Text = ""
        CessComboBox.Text = ""
        PriceInfoLabel.Visible = False
    End Sub

    ''' <summary>
    ''' Two separate checks: document types other than the three named leave the controls and
    ''' columns unchanged.
    ''' </summary>
    Private Sub ApplyGstColumns()
        ' For untaxed documents, the cess and tax combos are disabled and emptied, the tax columns
        ' 6 and 7 are hidden, and the name column is widened to 540.
        If TypeComboBox.SelectedItem.ToString = "Non GST" OrElse TypeComboBox.SelectedItem.ToString = "Bill of Supply" Then
            CessComboBox.Enabled = False
            CessComboBox.TabStop = False
            CessComboBox.Text = ""
            ItemTaxComboBox.Enabled = False
            ItemTaxComboBox.TabStop = False
            ItemTaxComboBox.Text = ""
            ItemsGrid.Columns(6).Visible = False
            ItemsGrid.Columns(7).Visible = False
            ItemsGrid.Columns(1).Width = 540
            RebuildPlainTotals()
        End If

        If TypeComboBox.SelectedItem.ToString = "GST" Then
            ' Only tax methods 0 and 1 show the tax columns and rebuild the invoice rows. Other
            ' methods keep the column layout and only rebuild plain totals.
            If _docTaxMethod = 1 OrElse _docTaxMethod = 0 Then
                If My.Forms.DashboardForm.GstCessEnabled Then
                    CessComboBox.Enabled = True
                End If

                If My.Forms.DashboardForm.ItemTaxEditable Then
                    ItemTaxComboBox.Enabled = True
                End If

                If Trim(ItemTextBox.Text) <> "" Then
                    ' The IGST rate at index 2 prefills the tax combo for the product in the item
                    ' box.
                    Dim ItGstArr = BillingData.GetProductTaxRatesByName(Trim(ItemTextBox.Text))
                    ItemTaxComboBox.Text = ItGstArr(2)
                End If

                ItemsGrid.Columns(6).Visible = True
                ItemsGrid.Columns(7).Visible = True
                ItemsGrid.Columns(1).Width = 400
                RebuildInvoiceRows()
            Else
                RebuildPlainTotals()
            End If
        End If
    End Sub

#End Region


End Class
