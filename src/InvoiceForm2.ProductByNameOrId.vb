' Fills the invoice line-entry controls for one product read from ProductMaster, looked up either
' by Id or by name, and keeps the line total current while quantity, rate and discount are edited.
' Each loader opens the shared connection and reads only the first active, non-deleted row. It
' picks a sale price by the form's price category, optionally overrides prices from the product
' price list, and for GST bills with tax-inclusive prices divides the tax back out before writing
' the text boxes. Writing SalePriceTextBox, QuantityTextBox and ProductDiscountTextBox raises the
' TextChanged handlers at the end, so those handlers also recompute the total while a loader fills
' fields. When no row matches, the entry controls are cleared, and the default sales unit is
' applied only after the reader and connection are closed.
Imports System.Data.SqlServerCe
Partial Public Class InvoiceForm2
    Inherits Form

    ''' <summary>
    ''' Looks up one product by primary key and uses the row's ProductName for the tax-rate and
    ''' item-type lookups. The shared _sqlConnection must be closed on entry, because Open is called
    ''' without a check. TypeComboBox must have a selected item, since SelectedItem.ToString() is
    ''' called whenever a row is found.
    ''' </summary>
    Private Sub LoadProductById(ByVal id As String)
        ' Every price is held as a string, and String.Empty means "no value"; later branches test
        ' for it instead of zero.
        Dim mrp As String = String.Empty
        Dim minSalePrice As String = String.Empty
        Dim salePrice As String = String.Empty
        Dim taxRate As String = String.Empty
        ' Captured while the reader is open but applied only after the Finally block.
        Dim defSalesUnit As String = String.Empty
        ' Open sits outside the Try, so if it throws, the Finally that closes the connection is
        ' never entered.
        _sqlConnection.Open()
        Dim rdrtax As SqlCeDataReader = Nothing
        Try
        Dim gettax As String = "select ProductName, UoM, SalePrice, SaleDiscount, Description, MinSalePrice, MRP, SalePrice2, SalePrice3, CessRate, IgstRate, SecondUnit, DefSalesUnit from ProductMaster where Id = @Id and Deleted = 0 and Status = 1"
        Dim cmdtax As New SqlCeCommand(gettax, _sqlConnection)
        cmdtax.Parameters.AddWithValue("Id", id)
        rdrtax = cmdtax.ExecuteReader()
        ' Only the first row is read. An unknown, deleted or inactive Id goes to the Else branch,
        ' which clears the entry fields.
        If rdrtax.Read Then
            ' Detaching the handler keeps UomComboBox_SelectedIndexChanged from running while the
            ' unit list is rebuilt and Text is set. It is attached again right after this If
            ' block.
            RemoveHandler UomComboBox.SelectedIndexChanged, AddressOf UomComboBox_SelectedIndexChanged
            ' With Defaults.ShowLogo set, the combo becomes a two-entry list: the base unit, then
            ' the second unit, each added only when not null. DataSource is cleared first because
            ' Items cannot be modified while a data source is bound.
            If Defaults.ShowLogo Then
                UomComboBox.DataSource = Nothing
                UomComboBox.Items.Clear()
                If rdrtax("UoM") IsNot DBNull.Value Then
                    UomComboBox.Items.Add(rdrtax("UoM").ToString())
                    UomComboBox.Text = rdrtax("UoM").ToString()
                End If
                If rdrtax("SecondUnit") IsNot DBNull.Value Then
                    UomComboBox.Items.Add(rdrtax("SecondUnit").ToString())
                End If
                If rdrtax("DefSalesUnit") IsNot DBNull.Value Then
                    defSalesUnit = rdrtax("DefSalesUnit").ToString()
                End If
                IsUnitChanging = False
            Else
                If rdrtax("UoM") IsNot DBNull.Value Then
                    UomComboBox.Text = rdrtax("UoM").ToString()
                Else
                    UomComboBox.Text = ""
                End If
                IsUnitChanging = False
            End If
            AddHandler UomComboBox.SelectedIndexChanged, AddressOf UomComboBox_SelectedIndexChanged
            ' MRP and minimum price are kept raw here; they are converted and formatted further
            ' down.
            If rdrtax("MRP") IsNot DBNull.Value Then
                mrp = rdrtax("MRP").ToString()
            End If
            If rdrtax("MinSalePrice") IsNot DBNull.Value Then
                minSalePrice = rdrtax("MinSalePrice").ToString()
            End If
            ' _priceCategory 0, 1 and 2 select SalePrice, SalePrice2 and SalePrice3, and any other
            ' value falls back to SalePrice. A null column leaves salePrice empty.
            Select Case _priceCategory
                Case 0
                    If rdrtax("SalePrice") IsNot DBNull.Value Then
                        salePrice = AppUtilities.FormatAmount(rdrtax("SalePrice"))
                    End If
                Case 1
                    If rdrtax("SalePrice2") IsNot DBNull.Value Then
                        salePrice = AppUtilities.FormatAmount(rdrtax("SalePrice2"))
                    End If
                Case 2
                    If rdrtax("SalePrice3") IsNot DBNull.Value Then
                        salePrice = AppUtilities.FormatAmount(rdrtax("SalePrice3"))
                    End If
                Case Else
                    If rdrtax("SalePrice") IsNot DBNull.Value Then
                        salePrice = AppUtilities.FormatAmount(rdrtax("SalePrice"))
                    End If
            End Select
            ' With the price list enabled, the list replaces the ProductMaster values only when
            ' its element 2 is non-empty. In that case an empty MRP or minimum in the list clears
            ' the master value instead of keeping it. Elements 2, 3 and 4 follow the same three
            ' price categories as above.
            If My.Forms.DashboardForm.UseProductPriceList Then
                Dim prices() As String = BillingData.GetProductPrices(id)
                If prices(2) <> String.Empty Then
                    If prices(0) <> String.Empty Then
                        mrp = prices(0)
                    Else
                        mrp = String.Empty
                    End If
                    If prices(1) <> String.Empty Then
                        minSalePrice = prices(1)
                    Else
                        minSalePrice = String.Empty
                    End If

                    Select Case _priceCategory
                        Case 0
                            salePrice = prices(2)
                        Case 1
                            salePrice = prices(3)
                        Case 2
                            salePrice = prices(4)
                        Case Else
                            salePrice = prices(2)
                    End Select

                End If
            End If
            ' The category and item type decide below whether the apparel or footwear threshold
            ' rate replaces the product's own rate.
            Dim productCategory As String = BillingData.GetProductType(id)
            Dim itemType As String = BillingData.GetProductTypeByName(rdrtax("ProductName").ToString())
            ' There are three modes. Non GST or Bill of Supply shows the stored price unchanged
            ' and leaves taxRate empty. SalePriceExcludesTax shows it unchanged but still records
            ' the product's rate. Otherwise the stored price includes tax and is divided back to a
            ' pre-tax rate.
            If salePrice <> String.Empty Then
                If TypeComboBox.SelectedItem.ToString() = "Non GST" OrElse TypeComboBox.SelectedItem.ToString() = "Bill of Supply" Then
                    SalePriceTextBox.Text = AppUtilities.FormatAmount(Val(salePrice))
                ElseIf My.Forms.DashboardForm.SalePriceExcludesTax Then
                    SalePriceTextBox.Text = AppUtilities.FormatAmount(Val(salePrice))
                    taxRate = BillingData.GetProductTaxRatesByName(rdrtax("ProductName").ToString())(2)
                Else
                    ' Element 2 of the tax-rate lookup is the rate used everywhere in this file.
                    Dim rate As String = BillingData.GetProductTaxRatesByName(rdrtax("ProductName").ToString())(2)
                    ' Applies only to items of type Product in Apparel or Footwear. A price at or
                    ' below the configured limit swaps in that category's rate, and an empty limit
                    ' disables the swap. Example: with a limit of 1000, a price of 999 takes
                    ' ApparelTaxRate and a price of 1001 keeps the product rate. The comparison
                    ' uses the tax-inclusive stored price, before any division.
                    If itemType = "Product" Then
                        Select Case productCategory
                            Case "Apparel"
                                If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty Then
                                    If CDec(Val(salePrice)) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                        rate = My.Forms.DashboardForm.ApparelTaxRate
                                    End If
                                End If
                            Case "Footwear"
                                If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty Then
                                    If CDec(Val(salePrice)) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                        rate = My.Forms.DashboardForm.FootwearTaxRate
                                    End If
                                End If
                        End Select
                    End If
                    ' Recorded before the division, so ItemTaxComboBox later shows the same rate
                    ' that was used to back out the price.
                    taxRate = rate
                    If rate <> "" Then
                        ' Example: rate "18" and stored price 1180 give 0.18, then 1.18, then 1180
                        ' / 1.18 = 1000, formatted from "1000.00".
                        Dim divisor As Decimal = rate
                        divisor = (divisor / 100)
                        divisor = divisor + 1
                        divisor = CDec(Val(salePrice)) / divisor
                        SalePriceTextBox.Text = AppUtilities.FormatAmount(Format(divisor, "0.00"))
                    Else
                        SalePriceTextBox.Text = AppUtilities.FormatAmount(Val(salePrice))
                    End If
                End If
            Else
                If TypeComboBox.SelectedItem.ToString() = "GST" Then
                    taxRate = BillingData.GetProductTaxRatesByName(rdrtax("ProductName").ToString())(2)
                End If
            End If
            ' The minimum price goes through the same modes with its own threshold test. Its rate
            ' can therefore differ from the sale price's when the two fall on opposite sides of a
            ' limit. The result is kept in a variable, not shown in a text box.
            If minSalePrice <> String.Empty Then
                If TypeComboBox.SelectedItem.ToString() = "Non GST" OrElse TypeComboBox.SelectedItem.ToString() = "Bill of Supply" Then
                    minSalePrice = AppUtilities.FormatAmount(Val(minSalePrice))
                ElseIf My.Forms.DashboardForm.SalePriceExcludesTax Then
                    minSalePrice = AppUtilities.FormatAmount(Val(minSalePrice))
                Else
                    Dim rate As String = BillingData.GetProductTaxRatesByName(rdrtax("ProductName").ToString())(2)
                    If itemType = "Product" Then
                        Select Case productCategory
                            Case "Apparel"
                                If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty Then
                                    If CDec(Val(minSalePrice)) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                        rate = My.Forms.DashboardForm.ApparelTaxRate
                                    End If
                                End If
                            Case "Footwear"
                                If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty Then
                                    If CDec(Val(minSalePrice)) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                        rate = My.Forms.DashboardForm.FootwearTaxRate
                                    End If
                                End If
                        End Select
                    End If
                    If rate <> "" Then
                        Dim divisor As Decimal = rate
                        divisor = (divisor / 100)
                        divisor = divisor + 1
                        ' Example: a minimum of 590 at 18% becomes 590 / 1.18 = 500.00.
                        divisor = CDec(Val(minSalePrice)) / divisor
                        minSalePrice = AppUtilities.FormatAmount(Format(divisor, "0.00"))
                    Else
                        minSalePrice = AppUtilities.FormatAmount(Val(minSalePrice))
                    End If
                End If
            End If
            ' SaleDiscount is treated as a percentage by the total calculation below; a null
            ' clears the box.
            If rdrtax("SaleDiscount") IsNot DBNull.Value Then
                ProductDiscountTextBox.Text = AppUtilities.FormatAmount(rdrtax("SaleDiscount"))
            Else
                ProductDiscountTextBox.Text = ""
            End If
            If rdrtax("Description") IsNot DBNull.Value Then
                ProductDescriptionTextBox.Text = rdrtax("Description").ToString()
            Else
                ProductDescriptionTextBox.Text = ""
            End If
            ' A blank quantity becomes 1, so a freshly chosen product gets a non-zero total;
            ' writing it also raises RecalculateOnQuantityChange.
            If Trim(QuantityTextBox.Text) = "" Then QuantityTextBox.Text = "1"
            Dim total As Decimal = 0
            ' The total is quantity times the displayed pre-tax rate, less a percentage discount,
            ' and Val reads non-numeric text as 0. Example: quantity 2, rate 1000.00 and discount
            ' 10 give 2000 - 200 = 1800.
            If Val(QuantityTextBox.Text) <= 0 Then
                TotalPriceTextBox.Text = AppUtilities.FormatAmount(total)
            Else
                total = (Val(QuantityTextBox.Text) * Val(SalePriceTextBox.Text))
                Dim discount As Decimal = 0
                If Val(ProductDiscountTextBox.Text) > 0 Then
                    discount = (total * Val(ProductDiscountTextBox.Text)) / 100
                End If
                total = total - discount
                TotalPriceTextBox.Text = AppUtilities.FormatAmount(Decimal.Round(total, 2))
                TotalPriceTextBox.Text = AppUtilities.FormatAmount(total)
            End If
            ' Cess is filled only when cess is enabled and the bill type is GST; a null CessRate
            ' leaves the previous text.
            If My.Forms.DashboardForm.GstCessEnabled AndAlso TypeComboBox.SelectedItem.ToString() = "GST" Then
                If rdrtax("CessRate") IsNot DBNull.Value Then
                    CessComboBox.Text = Val(rdrtax("CessRate"))
                End If
            End If
            ' For Non GST and Bill of Supply the tax combo is left as it was.
            If TypeComboBox.SelectedItem.ToString() = "GST" Then
                ItemTaxComboBox.Text = AppUtilities.FormatAmount(Val(taxRate))
            End If
            ' A whole-number MRP is shown without decimals, so "250.00" becomes 250. For "249.50",
            ' Val gives 249.5 while CInt gives 250 (round half to even), so the text is kept.
            If mrp <> String.Empty Then
                If Val(mrp) = CInt(mrp) Then
                    MrpTextBox.Text = CInt(mrp)
                Else
                    MrpTextBox.Text = mrp
                End If
            Else
                MrpTextBox.Text = mrp
            End If
            ' The processed minimum is pre-tax in the inclusive mode. It is stored in
            ' _minSalePriceText and passed with the MRP and the trimmed current unit to
            ' ShowProductInfo.
            _minSalePriceText = minSalePrice
            ShowProductInfo(id, "PRODUCT MASTER", String.Empty, mrp, minSalePrice, Trim(UomComboBox.Text), "1")
        Else
            ItemTaxComboBox.Text = ""
            RemoveHandler UomComboBox.SelectedIndexChanged, AddressOf UomComboBox_SelectedIndexChanged
            UomComboBox.Text = ""
            IsUnitChanging = False
            AddHandler UomComboBox.SelectedIndexChanged, AddressOf UomComboBox_SelectedIndexChanged
            MrpTextBox.Text = ""
            QuantityTextBox.Text = ""
            SalePriceTextBox.Text = ""
            ProductDiscountTextBox.Text = ""
            ProductDescriptionTextBox.Text = ""
            SerialNoTextBox.Text = ""
            CessComboBox.Text = ""
            PriceInfoLabel.Visible = False
        End If
        Finally
        ' Runs even when a lookup or conversion throws: the reader is closed first, then the
        ' connection, so the next loader call can Open again.
        If rdrtax IsNot Nothing Then rdrtax.Close()
        _sqlConnection.Close()
        End Try
        ' Runs after the Finally, with the unit handler attached again and the connection closed.
        ' The default sales unit replaces the base unit chosen above only when Defaults.ShowLogo
        ' is set and DefSalesUnit was not null.
        If Defaults.ShowLogo And defSalesUnit <> String.Empty Then
            UomComboBox.Text = defSalesUnit
        End If
    End Sub

    ''' <summary>
    ''' Same flow as LoadProductById, but keyed by exact product name. The row's Id feeds the price
    ''' list, the category lookup and ShowProductInfo. If several active rows share the name, only
    ''' the first one returned is used. Unlike the Id loader, it clears SalePriceTextBox when no
    ''' sale price exists and moves focus to the unit combo.
    ''' </summary>
    Private Sub LoadProductByName(ByVal productname As String)
        Dim mrp As String = String.Empty
        Dim minSalePrice As String = String.Empty
        Dim salePrice As String = String.Empty
        Dim taxRate As String = String.Empty
        Dim defSalesUnit As String = String.Empty
        _sqlConnection.Open()
        Dim rdrtax As SqlCeDataReader = Nothing
        Try
        ' Selects Id in place of ProductName, because the name is already known from the argument.
        Dim gettax As String = "Select Id, UoM, SalePrice, SaleDiscount, Description, MinSalePrice, MRP, SalePrice2, SalePrice3, CessRate, IgstRate, SecondUnit, DefSalesUnit from ProductMaster where ProductName = @ProductName and Deleted = 0 and Status = 1"
        Dim cmdtax As New SqlCeCommand(gettax, _sqlConnection)
        cmdtax.Parameters.AddWithValue("ProductName", productname)
        rdrtax = cmdtax.ExecuteReader()
        If rdrtax.Read Then
            ' The handler stays detached until the unit list and text are settled, as in the Id
            ' loader.
            RemoveHandler UomComboBox.SelectedIndexChanged, AddressOf UomComboBox_SelectedIndexChanged
            If Defaults.ShowLogo Then
                UomComboBox.DataSource = Nothing
                UomComboBox.Items.Clear()
                If rdrtax("UoM") IsNot DBNull.Value Then
                    UomComboBox.Items.Add(rdrtax("UoM").ToString())
                    UomComboBox.Text = rdrtax("UoM").ToString()
                End If
                If rdrtax("SecondUnit") IsNot DBNull.Value Then
                    UomComboBox.Items.Add(rdrtax("SecondUnit").ToString())
                End If
                If rdrtax("DefSalesUnit") IsNot DBNull.Value Then
                    defSalesUnit = rdrtax("DefSalesUnit").ToString()
                End If
                IsUnitChanging = False
            Else
                If rdrtax("UoM") IsNot DBNull.Value Then
                    UomComboBox.Text = rdrtax("UoM").ToString()
                Else
                    UomComboBox.Text = ""
                End If
                IsUnitChanging = False
            End If
            AddHandler UomComboBox.SelectedIndexChanged, AddressOf UomComboBox_SelectedIndexChanged
            If rdrtax("MRP") IsNot DBNull.Value Then
                mrp = rdrtax("MRP").ToString()
            End If
            If rdrtax("MinSalePrice") IsNot DBNull.Value Then
                minSalePrice = rdrtax("MinSalePrice").ToString()
            End If
            Select Case _priceCategory
                Case 0
                    If rdrtax("SalePrice") IsNot DBNull.Value Then
                        salePrice = AppUtilities.FormatAmount(rdrtax("SalePrice"))
                    End If
                Case 1
                    If rdrtax("SalePrice2") IsNot DBNull.Value Then
                        salePrice = AppUtilities.FormatAmount(rdrtax("SalePrice2"))
                    End If
                Case 2
                    If rdrtax("SalePrice3") IsNot DBNull.Value Then
                        salePrice = AppUtilities.FormatAmount(rdrtax("SalePrice3"))
                    End If
                Case Else
                    If rdrtax("SalePrice") IsNot DBNull.Value Then
                        salePrice = AppUtilities.FormatAmount(rdrtax("SalePrice"))
                    End If
            End Select
            If My.Forms.DashboardForm.UseProductPriceList Then
                ' The Id comes from the row, since the caller supplied only the name.
                Dim prices() As String = BillingData.GetProductPrices(rdrtax("Id").ToString())
                If prices(2) <> String.Empty Then
                    If prices(0) <> String.Empty Then
                        mrp = prices(0)
                    Else
                        mrp = String.Empty
                    End If
                    If prices(1) <> String.Empty Then
                        minSalePrice = prices(1)
                    Else
                        minSalePrice = String.Empty
                    End If

                    Select Case _priceCategory
                        Case 0
                            salePrice = prices(2)
                        Case 1
                            salePrice = prices(3)
                        Case 2
                            salePrice = prices(4)
                        Case Else
                            salePrice = prices(2)
                    End Select

                End If
            End If
            Dim productCategory As String = BillingData.GetProductType(rdrtax("Id").ToString())
            ' Both the item type and the tax-rate lookups use the name as passed in.
            Dim itemType As String = BillingData.GetProductTypeByName(productname)
            If salePrice <> String.Empty Then
                If TypeComboBox.SelectedItem.ToString() = "Non GST" OrElse TypeComboBox.SelectedItem.ToString() = "Bill of Supply" Then
                    SalePriceTextBox.Text = AppUtilities.FormatAmount(Val(salePrice))
                ElseIf My.Forms.DashboardForm.SalePriceExcludesTax Then
                    SalePriceTextBox.Text = AppUtilities.FormatAmount(Val(salePrice))
                    taxRate = BillingData.GetProductTaxRatesByName(productname)(2)
                Else
                    ' Example for this path: a 5% rate on a stored price of 105 gives 105 / 1.05 =
                    ' 100.00.
                    Dim rate As String = BillingData.GetProductTaxRatesByName(productname)(2)
                    If itemType = "Product" Then
                        Select Case productCategory
                            Case "Apparel"
                                If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty Then
                                    If CDec(Val(salePrice)) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                        rate = My.Forms.DashboardForm.ApparelTaxRate
                                    End If
                                End If
                            Case "Footwear"
                                If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty Then
                                    If CDec(Val(salePrice)) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                        rate = My.Forms.DashboardForm.FootwearTaxRate
                                    End If
                                End If
                        End Select
                    End If
                    taxRate = rate
                    If rate <> "" Then
                        Dim divisor As Decimal = rate
                        divisor = (divisor / 100)
                        divisor = divisor + 1
                        divisor = CDec(Val(salePrice)) / divisor
                        SalePriceTextBox.Text = AppUtilities.FormatAmount(Format(divisor, "0.00"))
                    Else
                        SalePriceTextBox.Text = AppUtilities.FormatAmount(Val(salePrice))
                    End If
                End If
            Else
                ' Clearing the rate raises RecalculateOnRateChange, which recomputes the total
                ' with a rate of 0.
                SalePriceTextBox.Text = ""
                If TypeComboBox.SelectedItem.ToString() = "GST" Then
                    taxRate = BillingData.GetProductTaxRatesByName(productname)(2)
                End If
            End If
            If minSalePrice <> String.Empty Then
                If TypeComboBox.SelectedItem.ToString() = "Non GST" OrElse TypeComboBox.SelectedItem.ToString() = "Bill of Supply" Then
                    minSalePrice = AppUtilities.FormatAmount(Val(minSalePrice))
                ElseIf My.Forms.DashboardForm.SalePriceExcludesTax Then
                    minSalePrice = AppUtilities.FormatAmount(Val(minSalePrice))
                Else
                    ' The threshold test here compares the raw minimum price, not the sale price,
                    ' against the category limit.
                    Dim rate As String = BillingData.GetProductTaxRatesByName(productname)(2)
                    If itemType = "Product" Then
                        Select Case productCategory
                            Case "Apparel"
                                If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty Then
                                    If CDec(Val(minSalePrice)) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                        rate = My.Forms.DashboardForm.ApparelTaxRate
                                    End If
                                End If
                            Case "Footwear"
                                If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty Then
                                    If CDec(Val(minSalePrice)) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                        rate = My.Forms.DashboardForm.FootwearTaxRate
                                    End If
                                End If
                        End Select
                    End If
                    If rate <> "" Then
                        Dim divisor As Decimal = rate
                        divisor = (divisor / 100)
                        divisor = divisor + 1
                        divisor = CDec(Val(minSalePrice)) / divisor
                        ' Example: a minimum of 210 at 5% becomes 210 / 1.05 = 200.00.
                        minSalePrice = AppUtilities.FormatAmount(Format(divisor, "0.00"))
                    Else
                        minSalePrice = AppUtilities.FormatAmount(Val(minSalePrice))
                    End If
                End If
            End If
            If rdrtax("SaleDiscount") IsNot DBNull.Value Then
                ProductDiscountTextBox.Text = AppUtilities.FormatAmount(rdrtax("SaleDiscount"))
            Else
                ProductDiscountTextBox.Text = ""
            End If
            If rdrtax("Description") IsNot DBNull.Value Then
                ProductDescriptionTextBox.Text = rdrtax("Description").ToString()
            Else
                ProductDescriptionTextBox.Text = ""
            End If
            ' Same default quantity of 1 as in the Id loader; writing it recomputes the total
            ' through the quantity handler.
            If Trim(QuantityTextBox.Text) = "" Then QuantityTextBox.Text = "1"
            Dim total As Decimal = 0
            If Val(QuantityTextBox.Text) <= 0 Then
                TotalPriceTextBox.Text = AppUtilities.FormatAmount(total)
            Else
                total = (Val(QuantityTextBox.Text) * Val(SalePriceTextBox.Text))
                Dim discount As Decimal = 0
                If Val(ProductDiscountTextBox.Text) > 0 Then
                    discount = (total * Val(ProductDiscountTextBox.Text)) / 100
                End If
                total = total - discount
                TotalPriceTextBox.Text = AppUtilities.FormatAmount(Decimal.Round(total, 2))
                TotalPriceTextBox.Text = AppUtilities.FormatAmount(total)
            End If
            If My.Forms.DashboardForm.GstCessEnabled AndAlso TypeComboBox.SelectedItem.ToString() = "GST" Then
                If rdrtax("CessRate") IsNot DBNull.Value Then
                    CessComboBox.Text = Val(rdrtax("CessRate"))
                End If
            End If
            If TypeComboBox.SelectedItem.ToString() = "GST" Then
                ItemTaxComboBox.Text = AppUtilities.FormatAmount(Val(taxRate))
            End If

            ' Focus moves to the unit combo; the Id loader does not do this.
            UomComboBox.Focus()

            If mrp <> String.Empty Then
                If Val(mrp) = CInt(mrp) Then
                    MrpTextBox.Text = CInt(mrp)
                Else
                    MrpTextBox.Text = mrp
                End If
            Else
                MrpTextBox.Text = mrp
            End If
            _minSalePriceText = minSalePrice
            ' The row's Id is passed here, because this loader has no Id argument.
            ShowProductInfo(rdrtax("Id").ToString(), "PRODUCT MASTER", String.Empty, mrp, minSalePrice, Trim(UomComboBox.Text), "1")
        Else
            ItemTaxComboBox.Text = ""
            RemoveHandler UomComboBox.SelectedIndexChanged, AddressOf UomComboBox_SelectedIndexChanged
            UomComboBox.Text = ""
            IsUnitChanging = False
            AddHandler UomComboBox.SelectedIndexChanged, AddressOf UomComboBox_SelectedIndexChanged
            MrpTextBox.Text = ""
            QuantityTextBox.Text = ""
            SalePriceTextBox.Text = ""
            ProductDiscountTextBox.Text = ""
            ProductDescriptionTextBox.Text = ""
            CessComboBox.Text = ""
            SerialNoTextBox.Text = ""
            PriceInfoLabel.Visible = False
        End If
        Finally
        If rdrtax IsNot Nothing Then rdrtax.Close()
        _sqlConnection.Close()
        End Try
        ' The default unit is applied after cleanup, exactly as in the Id loader.
        If Defaults.ShowLogo And defSalesUnit <> String.Empty Then
            UomComboBox.Text = defSalesUnit
        End If
    End Sub

    ''' <summary>
    ''' Recomputes the line total whenever the quantity text changes, including when a loader writes
    ''' it. A zero, negative or non-numeric quantity yields a zero total and skips the rest.
    ''' </summary>
    Private Sub RecalculateOnQuantityChange(sender As System.Object, e As System.EventArgs) Handles QuantityTextBox.TextChanged
        Dim amount As Decimal = 0
        If Val(QuantityTextBox.Text) <= 0 Then
            TotalPriceTextBox.Text = AppUtilities.FormatAmount(Decimal.Round(amount, 2))
            Exit Sub
        End If
        ' Example: quantity 3, rate 10.25 and discount 5 give 30.75 - 1.5375 = 29.2125, which is
        ' rounded to 29.21.
        amount = (Val(QuantityTextBox.Text) * Val(SalePriceTextBox.Text))
        Dim discount As Decimal = 0
        If Val(ProductDiscountTextBox.Text) > 0 Then
            discount = (amount * Val(ProductDiscountTextBox.Text)) / 100
        End If
        amount = amount - discount
        TotalPriceTextBox.Text = AppUtilities.FormatAmount(Decimal.Round(amount, 2))
    End Sub

    ''' <summary>
    ''' Recomputes the total when the rate changes, with the same formula as the quantity handler;
    ''' the loaders trigger it when they write SalePriceTextBox.
    ''' </summary>
    Private Sub RecalculateOnRateChange(sender As System.Object, e As System.EventArgs) Handles SalePriceTextBox.TextChanged
        Dim amount As Decimal = 0
        If Val(QuantityTextBox.Text) <= 0 Then
            TotalPriceTextBox.Text = AppUtilities.FormatAmount(Decimal.Round(amount, 2))
            Exit Sub
        End If
        amount = (Val(QuantityTextBox.Text) * Val(SalePriceTextBox.Text))
        Dim discount As Decimal = 0
        If Val(ProductDiscountTextBox.Text) > 0 Then
            discount = (amount * Val(ProductDiscountTextBox.Text)) / 100
        End If
        amount = amount - discount
        TotalPriceTextBox.Text = AppUtilities.FormatAmount(Decimal.Round(amount, 2))
    End Sub

    ''' <summary>
    ''' A discount above 100 is forced to "100". Setting Text raises this handler once more, and
    ''' that pass sees exactly 100 and does not clamp again, so there is no loop. The caret is moved
    ''' to the end because replacing Text resets the selection.
    ''' </summary>
    Private Sub ClampDiscountAndRecalculate(sender As System.Object, e As System.EventArgs) Handles ProductDiscountTextBox.TextChanged
        If Val(ProductDiscountTextBox.Text) > 100 Then
            ProductDiscountTextBox.Text = "100"
            ProductDiscountTextBox.Select(ProductDiscountTextBox.Text.Length, 0)
        End If
        Dim amount As Decimal = 0
        If Val(QuantityTextBox.Text) <= 0 Then
            TotalPriceTextBox.Text = AppUtilities.FormatAmount(Decimal.Round(amount, 2))
            Exit Sub
        End If
        amount = (Val(QuantityTextBox.Text) * Val(SalePriceTextBox.Text))
        Dim discount As Decimal = 0
        ' Only positive discounts are applied, so negative or non-numeric text counts as no
        ' discount. Example: quantity 2, rate 50 and a clamped discount of 100 give 100 - 100 = 0.
        If Val(ProductDiscountTextBox.Text) > 0 Then
            discount = (amount * Val(ProductDiscountTextBox.Text)) / 100
        End If
        amount = amount - discount
        TotalPriceTextBox.Text = AppUtilities.FormatAmount(Decimal.Round(amount, 2))
    End Sub
End Class
