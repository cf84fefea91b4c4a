' Adds a line item to the invoice's ItemsTable and keeps the grid, tax layout and net prices in
' step with the invoice type. AddItemClicked checks rights, the product and required inputs, then
' guards against duplicate serials and negative stock. It then builds the print description and
' works out the discounted price and tax rates, and either appends a row or merges quantities into
' a matching row. After each add, ResetItemInputs clears the entry fields and ApplyTaxLayout runs.
' ApplyTaxLayout shows or hides the tax columns, picks the summary, repositions controls and calls
' RecalculateNetPrices. The NetPrice column is only correct after that recalculation runs.
Partial Public Class InvoiceForm2
    Inherits System.Windows.Forms.Form

    Private Sub AddItemClicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddButton.Click
        ' Both rights are evaluated, and the add is refused only when the user has neither "Add"
        ' nor "Update" on invoices.
        If Not UserRights.IsAllowed("invoice", "Add") And Not UserRights.IsAllowed("invoice", "Update") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If DatabaseChecks.ProductNameExists(Trim(ItemTextBox.Text)) = False Then
            If My.Forms.DashboardForm.AllowQuickProductAdd = True Then
                ProductErrorIcon.Visible = True
                If My.Forms.DashboardForm.ConfirmActions = True Then MessageBox.Show(String.Format("Invalid item name '{0}'!!", Trim(ItemTextBox.Text)), "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ItemTextBox.Focus()
                Exit Sub
            Else
                ProductErrorIcon.Visible = True
                If My.Forms.DashboardForm.ConfirmActions = True Then MessageBox.Show(String.Format("Invalid item name '{0}'!!", Trim(ItemTextBox.Text)), "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ItemTextBox.Focus()
                Exit Sub
            End If
        Else
            ProductErrorIcon.Visible = False
        End If
        ' Products that exist but are marked inactive are rejected here, before any field
        ' validation or stock checks run.
        If DatabaseChecks.IsActiveProductName(Trim(ItemTextBox.Text)) = False Then
            MessageBox.Show(String.Format("Oops!! Item name '{0}' has been disabled by you. Please enable this item before using.", Trim(ItemTextBox.Text)), "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Dim itemName As String = Trim(ItemTextBox.Text)
        Dim unit As String = Trim(UomComboBox.Text)
        Dim quantity As String = Trim(QuantityTextBox.Text)
        Dim salePrice As String = Trim(SalePriceTextBox.Text)
        Dim finalSalePrice As String = String.Empty
        Dim discountRate As String = Trim(ProductDiscountTextBox.Text)
        Dim totalPrice As String = Trim(TotalPriceTextBox.Text)
        Dim description As String = Trim(ProductDescriptionTextBox.Text)
        Dim printDescription As String = String.Empty
        Dim serialNo As String = Trim(SerialNoTextBox.Text)
        Dim mrp As String = Trim(MrpTextBox.Text)
        Dim cessRate As String = Trim(CessComboBox.Text)
        Dim extraText As String = String.Empty
        Dim uiUnit As String = Trim(UomComboBox.Text)
        Dim uiQuantity As String = Trim(QuantityTextBox.Text)
        ' Val returns 0 for text that is not numeric, so a non-numeric quantity or price fails
        ' here just like an empty one.
        If itemName = "" Or unit = "" Or quantity = "" Or salePrice = "" Or totalPrice = "" Or Val(salePrice) = 0.0 Or Val(quantity) = 0.0 Then
            ' Each error icon is set from its own field, so only the fields that actually failed
            ' are flagged.
            If unit = "" Then UoMErrorIcon.Visible = True Else UoMErrorIcon.Visible = False
            If itemName = "" Then ProductErrorIcon.Visible = True Else ProductErrorIcon.Visible = False
            If quantity = "" Or CDec(Val(quantity)) <= 0 Then QuantityErrorIcon.Visible = True Else QuantityErrorIcon.Visible = False
            If salePrice = "" Or CDec(Val(salePrice)) <= 0 Then SalePriceErrorIcon.Visible = True Else SalePriceErrorIcon.Visible = False
            If My.Forms.DashboardForm.ConfirmActions = True Then MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        UoMErrorIcon.Visible = False
        ProductErrorIcon.Visible = False
        QuantityErrorIcon.Visible = False
        SalePriceErrorIcon.Visible = False
        If DatabaseChecks.ProductNameExists(itemName) = False Then
            ProductErrorIcon.Visible = True
            MessageBox.Show(String.Format("Invalid Item Name '{0}'!!", itemName), "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ItemTextBox.Focus()
            Exit Sub
        End If
        ProductErrorIcon.Visible = False
        If ProductDescriptionTextBox.Text.Length > 1000 Then
            MessageBox.Show("You are not allowed to enter more than 1000 characters in item description!! Please correct the issue and try again.", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ProductDescriptionTextBox.Focus() : Exit Sub
        End If
        ' The batch expiry check runs only when Defaults.ShowUnitColumn is set and an expiry was
        ' captured for the selected item. A date before today blocks the add.
        If Defaults.ShowUnitColumn = True Then
            If Not _expiryDate = String.Empty Then
                If CDate(_expiryDate) < Now.Date Then
                    MessageBox.Show("Batch Already Expired. Please Check!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation) : Exit Sub
                End If
            End If
        End If
        Dim itemId As String = BillingData.GetProductIdByName(itemName)
        Dim isSerialTracked As Boolean = BillingData.IsSerialTracked(itemId)
        Dim productType As String = BillingData.GetProductType(itemId)
        ' When the second unit is selected, the row is stored in the first unit, and the quantity
        ' is divided by the product's conversion factor and rounded to 3 places. For example, 24
        ' with a factor of 12 becomes 2, and 10 with a factor of 3 becomes 3.333. A factor of zero
        ' or less leaves the quantity unchanged.
        If Defaults.ShowLogo = True And UomComboBox.SelectedIndex = 1 Then
            unit = UomComboBox.GetItemText(UomComboBox.Items(0))
            Dim conversionFactor As String = BillingData.GetConversionFactor(itemId)
            If Not Val(conversionFactor) <= 0.0 Then
                quantity = CStr(System.Math.Round(Val(quantity) / Val(conversionFactor), 3))
            End If
        End If
        ' Checks the serial against past sales only for serial-tracked products. "Stop" refuses
        ' the add, "Warn" lets the user continue, and any other setting skips the check.
        If isSerialTracked = True And Not Trim(SerialNoTextBox.Text) = "" Then
            If My.Forms.DashboardForm.SerialDuplicateAction = "Stop" Or My.Forms.DashboardForm.SerialDuplicateAction = "Warn" Then
                If BillingData.IsSerialSold(serialNo) = True Then
                    If My.Forms.DashboardForm.SerialDuplicateAction = "Stop" Then
                        MessageBox.Show("Same " & Defaults.SerialLabel & " sale not allowed!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    ElseIf My.Forms.DashboardForm.SerialDuplicateAction = "Warn" Then
                        If MessageBox.Show(String.Format("{0} already sold. Do you want to continue?", Defaults.SerialLabel), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                            Exit Sub
                        End If
                    End If
                End If
            End If
        End If
        If Not Trim(SerialNoTextBox.Text) = "" And Defaults.SerialLabel = "Serial No" Then
            Dim serialRowIndex As Integer = 0
            ' Single quotes are doubled to keep the DataTable filter expression valid. When no row
            ' matches, FirstOrDefault yields Nothing and IndexOf returns -1, so only a
            ' non-negative index means the serial is already on this invoice.
            serialRowIndex = ItemsTable.Rows.IndexOf(ItemsTable.Select(String.Format("SerialNo = '{0}'", Trim(SerialNoTextBox.Text).Replace("'", "''"))).FirstOrDefault())
            If My.Forms.DashboardForm.SerialDuplicateAction = "Stop" Or My.Forms.DashboardForm.SerialDuplicateAction = "Warn" Then
                If serialRowIndex >= 0 Then
                    If My.Forms.DashboardForm.SerialDuplicateAction = "Stop" Then
                        MessageBox.Show(String.Format("Same {0} already added in this invoice!!", Defaults.SerialLabel), "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    ElseIf My.Forms.DashboardForm.SerialDuplicateAction = "Warn" Then
                        If MessageBox.Show(String.Format("{0} already added in this invoice. Do you want to continue?", Defaults.SerialLabel), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                            Exit Sub
                        End If
                    End If
                End If
            End If
        End If
        Dim itemType As String = BillingData.GetProductTypeByName(itemName)
        ' Services skip the stock check. For products, the requested quantity plus every quantity
        ' already in the grid under the same name must not exceed the stock balance. For example,
        ' a balance of 10 with 7 already added and 4 requested gives -1, which is refused.
        If My.Forms.DashboardForm.NegativeStockSaleAllowed = False Then
            If Not itemType = "Service" Then
                Dim addedQuantity As Decimal = 0.0
                For Each row As DataRow In ItemsTable.Rows
                    If (row("ItemName") = itemName) Then
                        addedQuantity += Val(row("Qty"))
                    End If
                Next
                If Convert.ToDouble(BillingData.GetItemStockBalance(itemId)) - Val(Val(quantity) + Convert.ToDouble(addedQuantity)) < 0 Then
                    MessageBox.Show("Negative stock sale not allowed!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation) : QuantityTextBox.Focus() : Exit Sub
                End If
            End If
        End If
        ' An empty description prints the name alone. With Defaults.ShowBarcode set, the name and
        ' description are always printed together. Otherwise the product's own print-description
        ' flag decides.
        If Trim(ProductDescriptionTextBox.Text) = "" Then printDescription = itemName Else If Defaults.ShowBarcode = True Then printDescription = itemName & Environment.NewLine & description Else If AppUtilities.IsPrintDescEnabled(itemId) = False Then printDescription = itemName Else printDescription = itemName & Environment.NewLine & description
        Dim hasSerialLine As Boolean = False
        If Not Trim(SerialNoTextBox.Text) = "" Then
            If AppUtilities.IsPrintSerialEnabled(itemId) = True Then
                hasSerialLine = True : printDescription = printDescription & Environment.NewLine & _serialLabel & serialNo
            End If
        End If
        ' If a serial line was appended, the expiry goes on that same line after a space.
        ' Otherwise it starts its own line.
        If Defaults.ShowUnitColumn And Not _expiryDate = String.Empty Then
            If AppUtilities.IsPrintExpiryEnabled(itemId) Then
                If hasSerialLine Then
                    printDescription = printDescription & " Expiry Date : " & Format(CDate(_expiryDate), "dd/MMM/yyyy")
                Else
                    printDescription = printDescription & Environment.NewLine & "Expiry Date : " & Format(CDate(_expiryDate), "dd/MMM/yyyy")
                End If
            End If
        End If
        ' The discount is a percentage of the sale price, rounded to 2 places. For example, 200 at
        ' 10% gives 180, and 99.99 at 15% gives 84.9915, which rounds to 84.99.
        If discountRate = String.Empty Or Val(discountRate) = 0 Then
            finalSalePrice = salePrice
        Else
            Dim discountedPrice As Decimal = CDec(Val(salePrice) * Val(discountRate) / 100.0)
            discountedPrice = CDec(Val(salePrice) - discountedPrice)
            finalSalePrice = Decimal.Round(discountedPrice, 2)
        End If
        Dim rowNumber As Integer
        ' Row numbers run from 1, so an empty table gets 1 and a table with 3 rows gives the new
        ' row 4.
        If ItemsTable.Rows.Count <= 0 Then rowNumber = 1 Else rowNumber = ItemsTable.Rows.Count + 1
        ' The rate array is read positionally as CGST, SGST, IGST.
        Dim taxRates() As String = BillingData.GetProductTaxRatesByName(itemName)
        Dim cgstRate As String = taxRates(0)
        Dim sgstRate As String = taxRates(1)
        Dim igstRate As String = taxRates(2)
        ' An edited item tax is taken as the IGST rate and split evenly into CGST and SGST, so 18
        ' becomes 9 and 9.
        If My.Forms.DashboardForm.ItemTaxEditable = True Then
            If Not ItemTaxComboBox.Text = "" Then
                igstRate = Trim(ItemTaxComboBox.Text) : cgstRate = Math.Round(Val(igstRate) / 2.0, 2) : sgstRate = cgstRate
            End If
        End If
        ' For apparel and footwear products, a price limit is compared with the discounted price.
        ' At or below the limit, the category's tax rate replaces the rates chosen above.
        If itemType = "Product" Then
            If productType = "Apparel" Then
                If Not My.Forms.DashboardForm.ApparelPriceLimit = String.Empty Then
                    If Val(finalSalePrice) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                        igstRate = My.Forms.DashboardForm.ApparelTaxRate : cgstRate = Math.Round(Val(My.Forms.DashboardForm.ApparelTaxRate) / 2.0, 2) : sgstRate = cgstRate
                    End If
                End If
            ElseIf productType = "Footwear" Then
                If Not My.Forms.DashboardForm.FootwearPriceLimit = String.Empty Then
                    If Val(finalSalePrice) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                        igstRate = My.Forms.DashboardForm.FootwearTaxRate : cgstRate = Math.Round(Val(My.Forms.DashboardForm.FootwearTaxRate) / 2.0, 2) : sgstRate = cgstRate
                    End If
                End If
            End If
        End If
        ' A filled product always gets its own row. The values are positional and must follow the
        ' ItemsTable column order.
        If IsProductFilled = True Then
            ItemsTable.Rows.Add(rowNumber, CInt(itemId), itemName, unit, quantity, CDec(salePrice), totalPrice, cgstRate, sgstRate, igstRate, discountRate, description, printDescription, serialNo, CDec(finalSalePrice), CDec(Val(mrp)), _expiryDate, cessRate, 0, uiUnit, uiQuantity)
        ElseIf Not isSerialTracked Then
            If Not Defaults.ShowUnitColumn Then
                Dim existingRowIndex As Integer = 0
                ' Non-serial items are merged into an existing row only when ItemId, SalePrice and
                ' UIUoM all match. The price is written with invariant culture so the filter sees
                ' a '.' decimal separator whatever the locale.
                existingRowIndex = ItemsTable.Rows.IndexOf(ItemsTable.Select(String.Format("ItemId = {0} and SalePrice = {1} and UIUoM = '{2}'", itemId, CDec(Val(salePrice)).ToString(System.Globalization.CultureInfo.InvariantCulture), uiUnit.Replace("'", "''"))).FirstOrDefault())
                If existingRowIndex < 0 Then
                    ItemsTable.Rows.Add(rowNumber, CInt(itemId), itemName, unit, quantity, CDec(salePrice), totalPrice, cgstRate, sgstRate, igstRate, discountRate, description, printDescription, serialNo, CDec(finalSalePrice), CDec(Val(mrp)), String.Empty, cessRate, 0, uiUnit, uiQuantity)
                Else
                    ' On a merge, only Qty, UIQty and TotalPrice are summed; for example, Qty 2
                    ' plus 3 becomes 5. The existing row keeps its discount, tax rates,
                    ' description and serial.
                    ItemsTable.Rows(existingRowIndex)("Qty") = Val(quantity) + Val(ItemsTable.Rows(existingRowIndex)("Qty"))
                    ItemsTable.Rows(existingRowIndex)("UIQty") = Val(uiQuantity) + Val(ItemsTable.Rows(existingRowIndex)("UIQty"))
                    ItemsTable.Rows(existingRowIndex)("TotalPrice") = Val(totalPrice) + Val(ItemsTable.Rows(existingRowIndex)("TotalPrice"))
                End If
            Else
                ItemsTable.Rows.Add(rowNumber, CInt(itemId), itemName, unit, quantity, CDec(salePrice), totalPrice, cgstRate, sgstRate, igstRate, discountRate, description, printDescription, serialNo, CDec(finalSalePrice), CDec(Val(mrp)), _expiryDate, cessRate, 0, uiUnit, uiQuantity)
            End If
        Else
            ItemsTable.Rows.Add(rowNumber, CInt(itemId), itemName, unit, quantity, CDec(salePrice), totalPrice, cgstRate, sgstRate, igstRate, discountRate, description, printDescription, serialNo, CDec(finalSalePrice), CDec(Val(mrp)), _expiryDate, cessRate, 0, uiUnit, uiQuantity)
        End If
        ' Clears the flag so the next add goes through the merge and serial rules again unless the
        ' flag is set anew.
        IsProductFilled = False
        ItemsGrid.DataSource = ItemsTable
        ItemsGrid.ClearSelection()
        ' Scrolls so the newly added or updated last row is in view.
        ItemsGrid.FirstDisplayedScrollingRowIndex = ItemsGrid.RowCount - 1
        ' ApplyTaxLayout runs last so the new row gets its NetPrice and the summary is rebuilt.
        ResetItemInputs() : IsScanPending = False : IsLookupSuspended = False : LastMrp = String.Empty : ApplyTaxLayout() : CodeTextBox.Text = ""
        ' Puts focus back on the configured search field. Any unrecognised setting behaves like
        ' "Item Tag".
        Select Case My.Forms.DashboardForm.DefaultItemSearchBy
            Case "Item Code"
                CodeRadioButton.Checked = True
                CodeTextBox.Focus()
            Case "Item Tag"
                TaggingRadioButton.Checked = True
                CodeTextBox.Focus()
            Case "Item Name"
                ItemTextBox.Focus()
            Case Else
                TaggingRadioButton.Checked = True
                CodeTextBox.Focus()
        End Select
    End Sub
    ''' <summary>
    ''' Rebinds the grid and reapplies the tax layout, which also recomputes every row's NetPrice.
    ''' </summary>
    Friend Sub ReloadItemGrid()
        ItemsGrid.DataSource = ItemsTable
        ItemsGrid.ClearSelection()
        ApplyTaxLayout()
    End Sub
    Private Sub ResetItemInputs()
        ItemTextBox.Text = ""
        ' The handler is detached while the unit text is cleared, so
        ' UomComboBox_SelectedIndexChanged cannot run on the reset. IsUnitChanging is cleared
        ' before the handler is reattached.
        RemoveHandler UomComboBox.SelectedIndexChanged, AddressOf UomComboBox_SelectedIndexChanged
        UomComboBox.Text = ""
        IsUnitChanging = False
        AddHandler UomComboBox.SelectedIndexChanged, AddressOf UomComboBox_SelectedIndexChanged
        MrpTextBox.Text = ""
        QuantityTextBox.Text = ""
        SalePriceTextBox.Text = ""
        ProductDiscountTextBox.Text = ""
        TotalPriceTextBox.Text = ""
        ProductDescriptionTextBox.Text = ""
        SerialNoTextBox.Text = ""
        CodeTextBox.Text = ""
        CessComboBox.Text = ""
        ItemTaxComboBox.Text = ""
        PriceInfoLabel.Visible = False
        ItemImageBox.Visible = False
        ExpiryDateLabel.Visible = False
        ' Clearing the stored expiry keeps it out of the next item's expiry check and print
        ' description.
        _expiryDate = String.Empty
    End Sub
    ''' <summary>
    ''' TypeComboBox must have a selected item, since every branch reads SelectedItem.ToString.
    ''' </summary>
    Private Sub ApplyTaxLayout()
        ' Invoices without GST hide tax columns 7 and 8 and widen column 1 from 248 to 388 to fill
        ' the space.
        If TypeComboBox.SelectedItem.ToString = "Non GST" Or TypeComboBox.SelectedItem.ToString = "Bill of Supply" Then
            CessComboBox.Enabled = False
            CessComboBox.TabStop = False
            CessComboBox.Text = ""
            ItemTaxComboBox.Enabled = False
            ItemTaxComboBox.TabStop = False
            ItemTaxComboBox.Text = ""
            ItemsGrid.Columns(7).Visible = False
            ItemsGrid.Columns(8).Visible = False
            ItemsGrid.Columns(1).Width = 388
            BuildTotalsSummary()
        End If
        If TypeComboBox.SelectedItem.ToString = "GST" Then
            ' Only tax methods 0 and 1 show tax columns and the tax summary. Any other method is
            ' laid out like a non-GST invoice.
            If _docTaxMethod = 1 Or _docTaxMethod = 0 Then
                If My.Forms.DashboardForm.GstCessEnabled Then CessComboBox.Enabled = True
                If My.Forms.DashboardForm.ItemTaxEditable Then ItemTaxComboBox.Enabled = True
                ' When an item name is entered, the tax combo is refilled with that product's IGST
                ' rate from the rate array.
                If Not Trim(ItemTextBox.Text) = "" Then
                    Dim taxRates() As String = BillingData.GetProductTaxRatesByName(Trim(ItemTextBox.Text))
                    ItemTaxComboBox.Text = taxRates(2)
                End If
                ItemsGrid.Columns(7).Visible = True
                ItemsGrid.Columns(8).Visible = True
                ItemsGrid.Columns(1).Width = 248
                BuildTaxSummary()
            Else
                CessComboBox.Enabled = False
                CessComboBox.TabStop = False
                CessComboBox.Text = ""
                ItemTaxComboBox.Enabled = False
                ItemTaxComboBox.TabStop = False
                ItemTaxComboBox.Text = ""
                ItemsGrid.Columns(7).Visible = False
                ItemsGrid.Columns(8).Visible = False
                ItemsGrid.Columns(1).Width = 388
                BuildTotalsSummary()
            End If
        End If
        ' For a guest invoice, the amount paid is reset to _basePrice unless an alternate redeem
        ' rate is set and _isActive is True.
        If GuestRadioButton.Checked Then
            If _alternateRedeemRate = String.Empty Then
                InvoiceAmountPaidTextBox.Text = _basePrice.ToString
            Else
                If Not _isActive = True Then
                    InvoiceAmountPaidTextBox.Text = _basePrice.ToString
                End If
            End If
        End If
        RefreshBalance()
        ' These controls are placed at fixed offsets from their checkboxes, so they follow the
        ' checkboxes if those move.
        ReferenceComboBox.Location = New Point(ReferenceCheckBox.Location.X + 102, ReferenceCheckBox.Location.Y - 2)
        ReferenceTextBox.Location = New Point(ReferenceCheckBox.Location.X + 214, ReferenceCheckBox.Location.Y - 2)
        DocumentRefErrorIcon.Location = New Point(ReferenceCheckBox.Location.X + 285, ReferenceCheckBox.Location.Y - 3)
        ShippingCurrencyLabel.Location = New Point(ShippingCheckBox.Location.X + 101, ShippingCheckBox.Location.Y - 2)
        ShippingAmountTextBox.Location = New Point(ShippingCheckBox.Location.X + 130, ShippingCheckBox.Location.Y - 2)
        ShippingErrorIcon.Location = New Point(ShippingCheckBox.Location.X + 186, ShippingCheckBox.Location.Y - 3)
        ShippingTaxComboBox.Location = New Point(ShippingCheckBox.Location.X + 214, ShippingCheckBox.Location.Y - 2)
        ShippingTaxErrorIcon.Location = New Point(ShippingCheckBox.Location.X + 285, ShippingCheckBox.Location.Y - 3)
        RecalculateNetPrices()
    End Sub
    ''' <summary>
    ''' Recomputes NetPrice for every row from FinalSalePrice and the IGST rate. For GST invoices
    ''' with tax method 0 or 1 it adds the tax, so 180 at 18% gives 180 + 32.4 = 212.40. Otherwise
    ''' NetPrice equals the final price.
    ''' </summary>
    Private Sub RecalculateNetPrices()
        Dim rowIndex As Integer = 0
        Dim finalPrice As Decimal = 0.0
        Dim netPrice As Decimal = 0.0
        Dim taxAmount As Decimal = 0.0
        ' rowIndex follows the loop position, so the write below targets the same row being read.
        For Each row As DataRow In ItemsTable.Rows
            finalPrice = row("FinalSalePrice")
            taxAmount = Val(row("IGSTRate"))
            If TypeComboBox.SelectedItem.ToString = "Non GST" Or TypeComboBox.SelectedItem.ToString = "Bill of Supply" Then
                netPrice = finalPrice
            End If
            If TypeComboBox.SelectedItem.ToString = "GST" Then
                If _docTaxMethod = 1 Or _docTaxMethod = 0 Then
                    taxAmount = finalPrice * taxAmount / 100
                    netPrice = finalPrice + taxAmount
                Else
                    netPrice = finalPrice
                End If
            End If
            ' NetPrice is rounded to 2 places when stored.
            ItemsTable.Rows(rowIndex)("NetPrice") = Math.Round(netPrice, 2)
            rowIndex += 1
        Next
        rowIndex = 0
    End Sub

End Class
