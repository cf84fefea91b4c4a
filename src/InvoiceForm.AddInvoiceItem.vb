' Prices one invoice line from the item entry fields, validates it, and appends or merges it into
' the invoice's in-memory item table `_itemsTable`. The two TextChanged handlers keep
' TotalPriceBox and ProductDiscountAmountBox current as price or discount is typed.
' AddItemToInvoice reads those boxes, checks rights, product status, required fields, expiry,
' serial duplicates and stock, then resolves tax rates and writes a row. It then calls
' RefreshItemTotals to redo scheme discounts over every row of that item name, rebinds the grid,
' and calls ClearItemInputs so the entry fields are ready for the next item. Dashboard settings
' decide which checks run and whether a line merges into an existing row.
Partial Public Class InvoiceForm
    Inherits Form

    ''' <summary>
    ''' Runs only when an item name is present. Line total is Val(qty) × Val(price) less the
    ''' percentage in ProductDiscountBox. For example, qty 3 at 150 with 10 gives 450 − 45 = 405,
    ''' and the discount box shows 45. Val reads blank or non-numeric text as 0.
    ''' </summary>
    Private Sub SalePriceTextBox_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles SalePriceTextBox.TextChanged
        If Trim(ItemTextBox.Text) <> "" Then
            Dim itemTotal As Decimal = 0
            ' A zero or negative quantity shows a zero total and returns early, so the discount
            ' amount box keeps its previous text.
            If Val(QtyTextBox.Text) <= 0 Then
                TotalPriceBox.Text = AppUtilities.FormatAmount(Decimal.Round(itemTotal, 2))
                Exit Sub
            End If
            itemTotal = Val(QtyTextBox.Text) * Val(SalePriceTextBox.Text)
            If BillToComboBox.SelectedItem = "Customer A/c" Then
                ApplyDiscountScheme(Trim(ItemTextBox.Text), Val(QtyTextBox.Text), True)
            Else
                ApplyDiscountScheme(Trim(ItemTextBox.Text), Val(QtyTextBox.Text), False)
            End If
            Dim discountAmount As Decimal = 0
            If Val(ProductDiscountBox.Text) > 0 Then
                discountAmount = itemTotal * Val(ProductDiscountBox.Text) / 100
            End If
            itemTotal -= discountAmount
            TotalPriceBox.Text = AppUtilities.FormatAmount(Decimal.Round(itemTotal, 2))
            If discountAmount > 0 Then
                ProductDiscountAmountBox.Text = AppUtilities.FormatAmount(Decimal.Round(discountAmount, 2))
            Else
                ' A blank box, rather than a zero amount, marks a line with no discount.
                ProductDiscountAmountBox.Text = ""
            End If
        End If
    End Sub
    ''' <summary>
    ''' Does the same arithmetic as the price handler but skips ApplyDiscountScheme, so a discount
    ''' typed by hand is not replaced.
    ''' </summary>
    Private Sub RecalculateFromDiscount(ByVal sender As Object, ByVal e As EventArgs) Handles ProductDiscountBox.TextChanged
        ' Only focused edits recalculate. Text set by code while the box is unfocused, such as by
        ' ClearItemInputs, leaves the totals alone.
        If ProductDiscountBox.Focused Then
            ' Caps the percentage at 100 so the line total cannot go negative. Setting Text raises
            ' TextChanged again, and the caret is moved to the end so typing continues after
            ' "100".
            If Val(ProductDiscountBox.Text) > 100 Then
                ProductDiscountBox.Text = "100"
                ProductDiscountBox.Select(ProductDiscountBox.Text.Length, 0)
            End If
            Dim itemTotal As Decimal = 0
            If Val(QtyTextBox.Text) <= 0 Then
                TotalPriceBox.Text = AppUtilities.FormatAmount(Decimal.Round(itemTotal, 2))
                Exit Sub
            End If
            itemTotal = Val(QtyTextBox.Text) * Val(SalePriceTextBox.Text)
            Dim discountAmount As Decimal = 0
            If Val(ProductDiscountBox.Text) > 0 Then
                discountAmount = itemTotal * Val(ProductDiscountBox.Text) / 100
            End If
            itemTotal -= discountAmount
            TotalPriceBox.Text = AppUtilities.FormatAmount(Decimal.Round(itemTotal, 2))
            If discountAmount > 0 Then
                ProductDiscountAmountBox.Text = AppUtilities.FormatAmount(Decimal.Round(discountAmount, 2))
            Else
                ProductDiscountAmountBox.Text = ""
            End If
        End If
    End Sub
    Private Sub AddItemToInvoice(ByVal sender As Object, ByVal e As EventArgs) Handles AddButton.Click
        ' Access is refused only when the user has neither the Add nor the Update right on
        ' "invoice".
        If Not UserRights.IsAllowed("invoice", "Add") And Not UserRights.IsAllowed("invoice", "Update") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' Whichever AllowQuickProductAdd setting is active, an unknown name is highlighted,
        ' reported only if ConfirmActions is on, and given focus.
        If Not DatabaseChecks.ProductNameExists(Trim(ItemTextBox.Text)) Then
            If My.Forms.DashboardForm.AllowQuickProductAdd Then
                ItemTextBox.BackColor = Color.LightSalmon
                If My.Forms.DashboardForm.ConfirmActions Then
                    MessageBox.Show(String.Format("Invalid item name '{0}'!!", Trim(ItemTextBox.Text)), "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
                ItemTextBox.Focus()
                Exit Sub
            Else
                ItemTextBox.BackColor = Color.LightSalmon
                If My.Forms.DashboardForm.ConfirmActions Then
                    MessageBox.Show(String.Format("Invalid item name '{0}'!!", Trim(ItemTextBox.Text)), "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
                ItemTextBox.Focus()
                Exit Sub
            End If
        End If
        ItemTextBox.BackColor = SystemColors.Window
        ' An existing but disabled product is blocked with a message every time, regardless of
        ' ConfirmActions.
        If Not DatabaseChecks.IsActiveProductName(Trim(ItemTextBox.Text)) Then
            ItemTextBox.Focus()
            MessageBox.Show(String.Format("Oops!! Item name '{0}' has been disabled by you. Please enable this item before using.", Trim(ItemTextBox.Text)), "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' The trimmed field values are captured once. uom and qty may later be converted to base
        ' units, while uomText and qtyText keep exactly what the user entered.
        Dim itemName As String = Trim(ItemTextBox.Text)
        Dim uom As String = Trim(UomComboBox.Text)
        Dim qty As String = Trim(QtyTextBox.Text)
        Dim salePrice As String = Trim(SalePriceTextBox.Text)
        Dim finalPrice As String = String.Empty
        Dim discountPercent As String = Trim(ProductDiscountBox.Text)
        Dim totalPrice As String = Trim(TotalPriceBox.Text)
        Dim description As String = Trim(ProductDescriptionBox.Text)
        Dim displayText As String = String.Empty
        Dim serialNo As String = Trim(SerialNumberBox.Text)
        Dim mrp As String = Trim(MrpTextBox.Text)
        Dim cess As String = Trim(CessBox.Text)
        Dim uomText As String = Trim(UomComboBox.Text)
        Dim qtyText As String = Trim(QtyTextBox.Text)
        ' Every empty field is highlighted, but only the first failing one takes focus, because
        ' isValid flips to False after the first focus.
        Dim isValid As Boolean = True
        If itemName = "" Then
            ItemTextBox.BackColor = Color.LightSalmon
            If isValid Then
                ItemTextBox.Focus()
                isValid = False
            End If
        Else
            ItemTextBox.BackColor = SystemColors.Window
        End If
        If uom = "" Then
            UomComboBox.BackColor = Color.LightSalmon
            If isValid Then
                UomComboBox.Focus()
                isValid = False
            End If
        Else
            UomComboBox.BackColor = SystemColors.Window
        End If
        If qty = "" Then
            QtyTextBox.BackColor = Color.LightSalmon
            If isValid Then
                QtyTextBox.Focus()
                isValid = False
            End If
        Else
            QtyTextBox.BackColor = SystemColors.Window
        End If
        If salePrice = "" OrElse Val(salePrice) <= 0 Then
            SalePriceTextBox.BackColor = Color.LightSalmon
            If isValid Then
                SalePriceTextBox.Focus()
                isValid = False
            End If
        Else
            SalePriceTextBox.BackColor = SystemColors.Window
        End If
        ' Re-checks quantity so that text reading as zero, such as "0" or letters, is also
        ' rejected. Only an exact zero fails this test.
        If qty = "" OrElse Val(qty) = 0 Then
            QtyTextBox.BackColor = Color.LightSalmon
            If isValid Then
                QtyTextBox.Focus()
                isValid = False
            End If
        Else
            QtyTextBox.BackColor = SystemColors.Window
        End If
        If Not isValid Then
            If My.Forms.DashboardForm.ConfirmActions Then
                MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            Exit Sub
        End If
        ' Reads the total already shown in TotalPriceBox, which the TextChanged handlers computed,
        ' rather than recomputing it here.
        If Val(TotalPriceBox.Text) <= 0 Then
            CodeTextBox.Focus()
            MessageBox.Show("Item total amount cannot be equal or less than zero!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If ProductDescriptionBox.Text.Length > 1000 Then
            MessageBox.Show("You are not allowed to enter more than 1000 characters in item description!! Please correct the issue and try again.", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ProductDescriptionBox.Focus()
            Exit Sub
        End If
        ' Expiry is only enforced when ShowUnitColumn is on and a batch expiry string is set.
        ' CDate parses it with the current culture and compares whole dates, so an item expiring
        ' today is still allowed.
        If Defaults.ShowUnitColumn AndAlso ExpiryDate <> String.Empty Then
            If CDate(ExpiryDate) < Now.Date Then
                MessageBox.Show("Batch Already Expired. Please Check!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        End If
        Dim productId As String = BillingData.GetProductIdByName(itemName)
        Dim isSerialItem As Boolean = BillingData.IsSerialTracked(productId)
        Dim productType As String = BillingData.GetProductType(productId)
        ' With ShowLogo on and the second unit chosen, quantity is converted to the first unit by
        ' dividing by the product's conversion factor, rounded to 3 places. For example, 24 with
        ' factor 12 becomes 2. A factor of zero or less leaves qty unchanged while uom still
        ' switches to the first unit.
        If Defaults.ShowLogo And UomComboBox.SelectedIndex = 1 Then
            uom = UomComboBox.GetItemText(UomComboBox.Items(0))
            Dim conversionFactor As String = BillingData.GetConversionFactor(productId)
            If Val(conversionFactor) > 0 Then
                qty = Math.Round(Val(qty) / Val(conversionFactor), 3)
            End If
        End If
        ' For serial-tracked items with a serial entered, past sales are checked. "Stop" blocks
        ' the line, "Warn" asks the user, and any other setting skips the check.
        If isSerialItem And Trim(SerialNumberBox.Text) <> "" Then
            If My.Forms.DashboardForm.SerialDuplicateAction = "Stop" OrElse My.Forms.DashboardForm.SerialDuplicateAction = "Warn" Then
                If BillingData.IsSerialSold(serialNo) Then
                    If My.Forms.DashboardForm.SerialDuplicateAction = "Stop" Then
                        MessageBox.Show("Same " + Defaults.SerialLabel + " sale not allowed!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    ElseIf My.Forms.DashboardForm.SerialDuplicateAction = "Warn" Then
                        Dim answer As Integer = MessageBox.Show(Defaults.SerialLabel + " already sold. Do you want to continue?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                        If answer = Windows.Forms.DialogResult.No Then
                            Exit Sub
                        End If
                    End If
                End If
            End If
        End If
        ' Checks for the same serial already on this invoice, and only when the label is exactly
        ' "Serial No". Apostrophes are doubled so the DataTable.Select filter stays valid. When
        ' Select finds nothing, IndexOf yields a negative index, meaning no duplicate.
        If Trim(SerialNumberBox.Text) <> "" AndAlso Defaults.SerialLabel = "Serial No" Then
            Dim serialRowIndex As Integer = 0
            serialRowIndex = _itemsTable.Rows.IndexOf(_itemsTable.Select(String.Format("SerialNo = '{0}'", Trim(SerialNumberBox.Text).Replace("'", "''"))).FirstOrDefault())
            If My.Forms.DashboardForm.SerialDuplicateAction = "Stop" OrElse My.Forms.DashboardForm.SerialDuplicateAction = "Warn" Then
                If serialRowIndex >= 0 Then
                    If My.Forms.DashboardForm.SerialDuplicateAction = "Stop" Then
                        MessageBox.Show("Same " + Defaults.SerialLabel + " already added in this invoice!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    ElseIf My.Forms.DashboardForm.SerialDuplicateAction = "Warn" Then
                        Dim answer As Integer = MessageBox.Show(Defaults.SerialLabel + " already added in this invoice. Do you want to continue?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                        If answer = Windows.Forms.DialogResult.No Then
                            Exit Sub
                        End If
                    End If
                End If
            End If
        End If
        Dim itemType As String = BillingData.GetProductTypeByName(itemName)
        ' Unless negative stock is allowed, non-service items must be covered by stock. Qty
        ' already on the invoice for the same name is added to the new qty. For example, balance
        ' 10 with 6 already added and 5 new gives −1, which is refused.
        If Not My.Forms.DashboardForm.NegativeStockSaleAllowed AndAlso itemType <> "Service" Then
            Dim addedQty As Decimal = 0
            For Each row As DataRow In _itemsTable.Rows
                If row("ItemName") = itemName Then
                    addedQty += Val(row("Qty"))
                End If
            Next
            If BillingData.GetItemStockBalance(productId) - Val(Val(qty) + addedQty) < 0 Then
                MessageBox.Show("Negative stock sale not allowed!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                QtyTextBox.Focus()
                Exit Sub
            End If
        End If
        ' The grid text starts with the name. A description is appended on a new line when
        ' ShowBarcode is on, or when the product's print-description flag is set.
        If Trim(ProductDescriptionBox.Text) = "" Then
            displayText = itemName
        Else
            If Defaults.ShowBarcode Then
                displayText = itemName & Environment.NewLine & description
            ElseIf Not AppUtilities.IsPrintDescEnabled(productId) Then
                displayText = itemName
            Else
                displayText = itemName & Environment.NewLine & description
            End If
        End If
        Dim hasSerialLine As Boolean = False
        If Trim(SerialNumberBox.Text) <> "" AndAlso AppUtilities.IsPrintSerialEnabled(productId) Then
            hasSerialLine = True
            displayText += Environment.NewLine & SerialNoLabel & serialNo
        End If
        ' The expiry text goes on the serial line if one was added, otherwise on its own new line,
        ' formatted like 05/Mar/2025.
        If Defaults.ShowUnitColumn AndAlso ExpiryDate <> String.Empty AndAlso AppUtilities.IsPrintExpiryEnabled(productId) Then
            If hasSerialLine Then
                displayText += " Expiry Date : " & Format(CDate(ExpiryDate), "dd/MMM/yyyy")
            Else
                displayText += Environment.NewLine & "Expiry Date : " & Format(CDate(ExpiryDate), "dd/MMM/yyyy")
            End If
        End If
        Dim discountedPrice As Decimal
        ' finalPrice is the per-unit price after discount, rounded to 2 places. For example, 150
        ' at 10 gives 150 − 15 = 135. A blank or zero discount keeps the entered sale price text.
        If discountPercent = String.Empty OrElse Val(discountPercent) = 0 Then
            finalPrice = salePrice
        Else
            discountedPrice = Val(salePrice) * Val(discountPercent) / 100
            discountedPrice = Val(salePrice) - discountedPrice
            finalPrice = Decimal.Round(discountedPrice, 2)
        End If
        ' The row number is one past the current row count, so a table with 4 rows gives 5 and an
        ' empty table gives 1.
        Dim rowNumber As Integer
        If _itemsTable.Rows.Count <= 0 Then
            rowNumber = 1
        Else
            rowNumber = _itemsTable.Rows.Count + 1
        End If
        ' The product's stored rates are in the order CGST, SGST, IGST.
        Dim taxRates() As String = BillingData.GetProductTaxRatesByName(itemName)
        Dim cgstRate As String = taxRates(0)
        Dim sgstRate As String = taxRates(1)
        Dim igstRate As String = taxRates(2)
        ' An editable tax value overrides the stored rates. IGST takes the entered value and CGST
        ' and SGST each get half, so 18 becomes 9 and 9.
        If My.Forms.DashboardForm.ItemTaxEditable AndAlso ItemTaxBox.Text <> "" Then
            igstRate = Trim(ItemTaxBox.Text)
            cgstRate = Math.Round(Val(igstRate) / 2, 2)
            sgstRate = cgstRate
        End If
        ' For Apparel or Footwear products priced at or below the configured limit, the configured
        ' rate replaces the earlier rates and is split in half the same way. For example, a limit
        ' of 1000 with finalPrice 800 and rate 5 gives IGST 5, CGST 2.5 and SGST 2.5. Prices above
        ' the limit keep the rates already chosen.
        If itemType = "Product" Then
            If productType = "Apparel" Then
                If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty AndAlso Val(finalPrice) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                    igstRate = My.Forms.DashboardForm.ApparelTaxRate
                    cgstRate = Math.Round(Val(My.Forms.DashboardForm.ApparelTaxRate) / 2, 2)
                    sgstRate = cgstRate
                End If
            ElseIf productType = "Footwear" Then
                If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty AndAlso Val(finalPrice) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                    igstRate = My.Forms.DashboardForm.FootwearTaxRate
                    cgstRate = Math.Round(Val(My.Forms.DashboardForm.FootwearTaxRate) / 2, 2)
                    sgstRate = cgstRate
                End If
            End If
        End If
        ' _forceAddRow makes this add a separate row, bypassing the merge logic. It is reset to
        ' False after each add.
        If _forceAddRow Then
            _itemsTable.Rows.Add(rowNumber, CInt(productId), itemName, uom, qty, CDec(salePrice), totalPrice, cgstRate, sgstRate, igstRate, discountPercent, description, displayText, serialNo, CDec(finalPrice), CDec(Val(mrp)), ExpiryDate, cess, 0, uomText, qtyText)
        ElseIf Not isSerialItem Then
            ' Non-serial items merge only when ShowUnitColumn is off. The match needs the same
            ' ItemId, sale price and displayed unit. The price is written in invariant culture so
            ' the filter always uses a dot as the decimal separator.
            If Not Defaults.ShowUnitColumn Then
                Dim matchIndex As Integer = 0
                matchIndex = _itemsTable.Rows.IndexOf(_itemsTable.Select(String.Format("ItemId = {0} and SalePrice = {1} and UIUoM = '{2}'", productId, CDec(Val(salePrice)).ToString(System.Globalization.CultureInfo.InvariantCulture), uomText.Replace("'", "''"))).FirstOrDefault())
                If matchIndex < 0 Then
                    ' A new merged-mode row stores an empty expiry instead of ExpiryDate.
                    _itemsTable.Rows.Add(rowNumber, CInt(productId), itemName, uom, qty, CDec(salePrice), totalPrice, cgstRate, sgstRate, igstRate, discountPercent, description, displayText, serialNo, CDec(finalPrice), CDec(Val(mrp)), String.Empty, cess, 0, uomText, qtyText)
                Else
                    ' On a match, Qty, UIQty and TotalPrice are summed into the existing row. Its
                    ' discount, taxes, description and serial stay as first added.
                    _itemsTable.Rows(matchIndex)("Qty") = Val(qty) + Val(_itemsTable.Rows(matchIndex)("Qty"))
                    _itemsTable.Rows(matchIndex)("UIQty") = Val(qtyText) + Val(_itemsTable.Rows(matchIndex)("UIQty"))
                    _itemsTable.Rows(matchIndex)("TotalPrice") = Val(totalPrice) + Val(_itemsTable.Rows(matchIndex)("TotalPrice"))
                End If
            Else
                ' With ShowUnitColumn on, each add becomes its own row, keeping its own expiry.
                _itemsTable.Rows.Add(rowNumber, CInt(productId), itemName, uom, qty, CDec(salePrice), totalPrice, cgstRate, sgstRate, igstRate, discountPercent, description, displayText, serialNo, CDec(finalPrice), CDec(Val(mrp)), ExpiryDate, cess, 0, uomText, qtyText)
            End If
        Else
            ' Serial-tracked items always get their own row.
            _itemsTable.Rows.Add(rowNumber, CInt(productId), itemName, uom, qty, CDec(salePrice), totalPrice, cgstRate, sgstRate, igstRate, discountPercent, description, displayText, serialNo, CDec(finalPrice), CDec(Val(mrp)), ExpiryDate, cess, 0, uomText, qtyText)
        End If
        _itemsTable.AcceptChanges()
        ' Must run before ClearItemInputs, because RefreshItemTotals still reads the just-entered
        ' quantity from QtyTextBox.
        RefreshItemTotals(itemName)
        _forceAddRow = False
        ItemsGridView.DataSource = _itemsTable
        ItemsGridView.ClearSelection()
        ' Scrolls so the last row is visible. At least one row exists here because a row was just
        ' added or merged.
        ItemsGridView.FirstDisplayedScrollingRowIndex = ItemsGridView.RowCount - 1
        ClearItemInputs()
        IsListSuppressed = False
        IsTabNavigating = False
        _lastMrp = String.Empty
        ApplyTaxModeLayout()
        CodeTextBox.Text = ""
        ' Focus returns to the field chosen by DefaultItemSearchBy. Any unrecognised value falls
        ' back to Item Tag search.
        Select Case My.Forms.DashboardForm.DefaultItemSearchBy
            Case "Item Code"
                TagTypeBox.SelectedItem = "Item Code"
                CodeTextBox.Focus()
            Case "Item Tag"
                TagTypeBox.SelectedItem = "Item Tag"
                CodeTextBox.Focus()
            Case "Item Name"
                ItemTextBox.Focus()
            Case Else
                TagTypeBox.SelectedItem = "Item Tag"
                CodeTextBox.Focus()
        End Select
    End Sub
    ''' <summary>
    ''' Passes CalculateItemDiscount the larger of two quantities: the UIQty summed over all rows
    ''' with this name, or the quantity still in QtyTextBox. It then rewrites those rows according
    ''' to _hasSchemeDiscount and _chequeAmount. The rows are matched by name, not by ItemId.
    ''' </summary>
    Friend Sub RefreshItemTotals(ByVal itemName As String)
        Dim totalQty As Decimal = 0
        For Each row As DataRow In _itemsTable.Rows
            If row("ItemName") = itemName Then
                totalQty += Val(row("UIQty"))
            End If
        Next
        If totalQty > Val(QtyTextBox.Text) Then
            If BillToComboBox.SelectedItem = "Customer A/c" Then
                CalculateItemDiscount(itemName, totalQty, True)
            Else
                CalculateItemDiscount(itemName, totalQty, False)
            End If
        Else
            If BillToComboBox.SelectedItem = "Customer A/c" Then
                CalculateItemDiscount(itemName, Val(QtyTextBox.Text), True)
            Else
                CalculateItemDiscount(itemName, Val(QtyTextBox.Text), False)
            End If
        End If
        If _hasSchemeDiscount Then
            Dim lineTotal As Decimal
            Dim lineDiscount As Decimal
            ' A positive _chequeAmount is applied as a percentage to every row of this item. For
            ' example, UIQty 2 at 100 with 5 gives a TotalPrice of 200 − 10 = 190 and a
            ' FinalSalePrice of 95.
            If _chequeAmount > Decimal.Zero Then
                ' rowIndex advances with the For Each loop so that Rows(rowIndex) is the same row
                ' being tested.
                Dim rowIndex As Integer = 0
                For Each row As DataRow In _itemsTable.Rows
                    lineTotal = 0
                    lineDiscount = 0
                    If row("ItemName") = itemName Then
                        _itemsTable.Rows(rowIndex)("DiscountPercent") = _chequeAmount
                        lineTotal = Val(_itemsTable.Rows(rowIndex)("UIQty")) * Val(_itemsTable.Rows(rowIndex)("SalePrice"))
                        lineDiscount = Val(lineTotal * _chequeAmount) / 100
                        lineTotal = lineTotal - lineDiscount
                        _itemsTable.Rows(rowIndex)("TotalPrice") = AppUtilities.FormatAmount(Decimal.Round(lineTotal, 2))
                        lineTotal = Val(_itemsTable.Rows(rowIndex)("SalePrice")) * _chequeAmount / 100
                        lineTotal = Val(_itemsTable.Rows(rowIndex)("SalePrice")) - lineTotal
                        _itemsTable.Rows(rowIndex)("FinalSalePrice") = Decimal.Round(lineTotal, 2)
                    End If
                    rowIndex += 1
                Next
            Else
                Dim rowIndex As Integer = 0
                For Each row As DataRow In _itemsTable.Rows
                    lineTotal = 0
                    lineDiscount = 0
                    If row("ItemName") = itemName Then
                        _itemsTable.Rows(rowIndex)("DiscountPercent") = ""
                        lineTotal = Val(_itemsTable.Rows(rowIndex)("UIQty")) * Val(_itemsTable.Rows(rowIndex)("SalePrice"))
                        _itemsTable.Rows(rowIndex)("TotalPrice") = AppUtilities.FormatAmount(Decimal.Round(lineTotal, 2))
                        lineTotal = Val(_itemsTable.Rows(rowIndex)("SalePrice"))
                        _itemsTable.Rows(rowIndex)("FinalSalePrice") = Decimal.Round(lineTotal, 2)
                    End If
                    rowIndex += 1
                Next
            End If
        End If
    End Sub
    ''' <summary>
    ''' Reattaches the item table to the grid and reapplies the tax column layout without adding
    ''' anything.
    ''' </summary>
    Friend Sub RebindInvoiceGrid()
        ItemsGridView.DataSource = _itemsTable
        ItemsGridView.ClearSelection()
        ApplyTaxModeLayout()
    End Sub
    ''' <summary>
    ''' Resets every entry field after an item is added, so stale values cannot carry into the next
    ''' line.
    ''' </summary>
    Private Sub ClearItemInputs()
        ItemTextBox.Text = ""
        ' The handler is detached while UomComboBox is cleared, so ProcessItemLookup is not
        ' triggered by the reset. It is reattached afterwards.
        RemoveHandler UomComboBox.SelectedIndexChanged, AddressOf ProcessItemLookup
        UomComboBox.Text = ""
        _firstUnitPricesSaved = False
        AddHandler UomComboBox.SelectedIndexChanged, AddressOf ProcessItemLookup
        ProductDiscountAmountBox.Text = ""
        MrpTextBox.Text = ""
        QtyTextBox.Text = ""
        SalePriceTextBox.Text = ""
        ProductDiscountBox.Text = ""
        TotalPriceBox.Text = ""
        ProductDescriptionBox.Text = ""
        SerialNumberBox.Text = ""
        CodeTextBox.Text = ""
        CessBox.Text = ""
        ItemTaxBox.Text = ""
        PriceInfoPanel.Visible = False
        PriceInfoLabel.Visible = False
        ItemImageBox.Visible = False
        ExpiryDateLabel.Visible = False
        ' Clearing ExpiryDate keeps the previous batch's expiry from being checked or printed for
        ' the next item.
        ExpiryDate = String.Empty
    End Sub
End Class
