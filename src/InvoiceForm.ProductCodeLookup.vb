' Loads a product into the invoice line-entry controls from its product code. It reads one active,
' non-internal, non-deleted ProductMaster row and picks the sale price for the current price
' category, optionally overridden by the product price list. When GST applies and stored prices
' include tax, it strips the tax out using the product rate or an apparel/footwear rate based on
' price. It then fills the unit, price, discount, tax, cess and total boxes and passes the results
' to ShowProductDetails. Event handlers are detached while controls are filled, so filling them
' does not re-run lookups.
Imports System.Data.SqlServerCe

Partial Public Class InvoiceForm
    Inherits System.Windows.Forms.Form

    Friend Sub LoadProductByCode(code As String)

        ' An empty code does nothing; this return happens before any handler is detached or the
        ' form is cleared.
        If code = "" Then Return
        IsTabNavigating = True
        IsListSuppressed = True
        ' Detached so that writing the product name into ItemTextBox does not run
        ' FilterProductSuggestions; the Finally block reattaches it even if the query fails.
        RemoveHandler ItemTextBox.TextChanged, AddressOf FilterProductSuggestions
        ClearForm()
        ' An empty string marks "no value" for each of these; every later branch tests against
        ' String.Empty rather than for a number.
        Dim mrp = String.Empty, minSalePrice = String.Empty, salePrice = String.Empty, taxRate = String.Empty, defaultUnit = String.Empty
        Dim reader As SqlCeDataReader = Nothing
        _connection.Open()
        Try
        ' Only active products (Status = 1) that are not deleted or internal can match; if several
        ' share a code, only the first row read is used.
        Dim query = "Select Id, ProductName, SalePrice, SalePrice2, SalePrice3, MinSalePrice, MRP, UoM, SaleDiscount, Description, CessRate, IgstRate, SecondUnit, DefSalesUnit from ProductMaster where InternalProduct = 0 and ProductCode = @ProductCode and Deleted = 0 and Status = 1"
        Dim cmd As New SqlCeCommand(query, _connection)
        cmd.Parameters.AddWithValue("ProductCode", code)
        reader = cmd.ExecuteReader()
        If reader.Read Then
            ' From here on, code holds the product Id, not the typed code, so price-list,
            ' product-type and ShowProductDetails lookups all key on the Id.
            code = reader("Id").ToString
            If reader("ProductName") IsNot DBNull.Value Then
                ItemTextBox.Text = reader("ProductName").ToString
            End If
            ' Detached while the unit list and text are rewritten so ProcessItemLookup is not
            ' fired by these changes; it is reattached straight after.
            RemoveHandler UomComboBox.SelectedIndexChanged, AddressOf ProcessItemLookup
            ' In this mode the combo gets its own list of the primary and optional second unit,
            ' and the default sales unit is kept and applied at the end of the method.
            If Defaults.ShowLogo = True Then
                UomComboBox.DataSource = Nothing
                UomComboBox.Items.Clear()
                If reader("UoM") IsNot DBNull.Value Then
                    UomComboBox.Items.Add(reader("UoM").ToString)
                    UomComboBox.Text = reader("UoM").ToString
                End If
                If reader("SecondUnit") IsNot DBNull.Value Then
                    UomComboBox.Items.Add(reader("SecondUnit").ToString)
                End If
                If reader("DefSalesUnit") IsNot DBNull.Value Then
                    defaultUnit = reader("DefSalesUnit").ToString
                End If
                _firstUnitPricesSaved = False
            Else
                If reader("UoM") IsNot DBNull.Value Then
                    UomComboBox.Text = reader("UoM").ToString
                Else
                    UomComboBox.Text = ""
                End If
                _firstUnitPricesSaved = False
            End If
            AddHandler UomComboBox.SelectedIndexChanged, AddressOf ProcessItemLookup

            If reader("MRP") IsNot DBNull.Value Then
                mrp = reader("MRP").ToString
            End If

            If reader("MinSalePrice") IsNot DBNull.Value Then
                minSalePrice = reader("MinSalePrice").ToString
            End If
            ' The price category picks one of the three stored sale prices; any category other
            ' than 0 to 2 falls back to SalePrice.
            Select Case _priceCategory
                Case 0
                    If reader("SalePrice") IsNot DBNull.Value Then
                        salePrice = reader("SalePrice").ToString
                    End If
                Case 1
                    If reader("SalePrice2") IsNot DBNull.Value Then
                        salePrice = reader("SalePrice2").ToString
                    End If
                Case 2
                    If reader("SalePrice3") IsNot DBNull.Value Then
                        salePrice = reader("SalePrice3").ToString
                    End If
                Case Else
                    If reader("SalePrice") IsNot DBNull.Value Then
                        salePrice = reader("SalePrice").ToString
                    End If
            End Select
            ' A price-list entry replaces the master prices only when its base sale price (index
            ' 2) is non-empty; then blank MRP or minimum entries also clear those master values.
            If My.Forms.DashboardForm.UseProductPriceList Then
                Dim prices = BillingData.GetProductPrices(code)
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
            ' Category and item type gate the apparel/footwear tax-rate rule applied below.
            Dim category = BillingData.GetProductType(code)
            Dim itemType As String = BillingData.GetProductTypeByName(ItemTextBox.Text)
            If salePrice <> String.Empty Then
                ' For Non GST and Bill of Supply invoices the stored price is shown unchanged,
                ' with no tax extracted.
                If TypeComboBox.SelectedItem.ToString = "Non GST" Or TypeComboBox.SelectedItem.ToString = "Bill of Supply" Then
                    SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(Val(salePrice)))
                Else
                    ' Prices that already exclude tax are shown as stored, and the product rate is
                    ' only kept for the tax box.
                    If My.Forms.DashboardForm.SalePriceExcludesTax Then
                        SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(Val(salePrice)))
                        taxRate = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString)(2)
                    Else
                        Dim rate = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString)(2)
                        If itemType = "Product" Then
                            If category = "Apparel" Then
                                If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty Then
                                    ' Prices at or under the configured apparel limit use the
                                    ' apparel rate instead; for example, with a limit of 1000 a
                                    ' price of 800 takes ApparelTaxRate while 1200 keeps the
                                    ' product rate.
                                    If CDec(Val(salePrice)) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then rate = My.Forms.DashboardForm.ApparelTaxRate
                                End If
                            ElseIf category = "Footwear" Then
                                If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty Then
                                    If CDec(Val(salePrice)) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then rate = My.Forms.DashboardForm.FootwearTaxRate
                                End If
                            End If
                        End If
                        taxRate = rate
                        If rate <> "" Then
                            ' Removes tax from a tax-inclusive price: with price 118 and rate 18
                            ' the divisor is 1 + 0.18 = 1.18, and 118 / 1.18 gives 100.00.
                            Dim divisor = CDec(rate) / 100
                            divisor += 1
                            divisor = CDec(Val(salePrice)) / divisor
                            SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(Format(divisor, "0.00")))
                        Else
                            SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(Val(salePrice)))
                        End If
                    End If
                End If
            Else
                ' With no sale price, a GST invoice still needs the product rate so the tax box
                ' can be filled further down.
                If TypeComboBox.SelectedItem.ToString = "GST" Then
                    taxRate = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString)(2)
                End If
            End If
            ' The minimum sale price goes through the same tax-removal rules as the sale price,
            ' but the threshold test uses the minimum price itself, so the two can end up with
            ' different rates.
            If minSalePrice <> String.Empty Then
                If TypeComboBox.SelectedItem.ToString = "Non GST" Or TypeComboBox.SelectedItem.ToString = "Bill of Supply" Then
                    minSalePrice = AppUtilities.FormatAmount(CDec(Val(minSalePrice)))
                Else
                    If My.Forms.DashboardForm.SalePriceExcludesTax Then
                        minSalePrice = AppUtilities.FormatAmount(CDec(Val(minSalePrice)))
                    Else
                        Dim rate = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString)(2)
                        If itemType = "Product" Then
                            If category = "Apparel" Then
                                If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty Then
                                    If CDec(Val(minSalePrice)) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then rate = My.Forms.DashboardForm.ApparelTaxRate
                                End If
                            ElseIf category = "Footwear" Then
                                If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty Then
                                    If CDec(Val(minSalePrice)) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then rate = My.Forms.DashboardForm.FootwearTaxRate
                                End If
                            End If
                        End If
                        If rate <> "" Then
                            Dim divisor = CDec(rate) / 100
                            divisor += 1
                            divisor = CDec(Val(minSalePrice)) / divisor
                            minSalePrice = AppUtilities.FormatAmount(CDec(Format(divisor, "0.00")))
                        Else
                            minSalePrice = AppUtilities.FormatAmount(CDec(Val(minSalePrice)))
                        End If
                    End If
                End If
            End If

            ' The discount is a percentage, used as such in the total below.
            If reader("SaleDiscount") IsNot DBNull.Value Then
                ProductDiscountBox.Text = AppUtilities.FormatAmount(CDec(reader("SaleDiscount")))
            Else
                ProductDiscountBox.Text = ""
            End If

            If reader("Description") IsNot DBNull.Value Then
                ProductDescriptionBox.Text = reader("Description").ToString
            Else
                ProductDescriptionBox.Text = ""
            End If

            ' A blank quantity defaults to 1 so a freshly loaded product yields a line total at
            ' once.
            If Trim(QtyTextBox.Text) = "" Then QtyTextBox.Text = "1"
            Dim amount As Decimal = 0
            If Val(QtyTextBox.Text) > 0 Then
                ' Total is quantity times the net price minus the percentage discount: quantity 2
                ' at 100 with 10 percent discount gives 200 - 20 = 180.
                amount = Val(QtyTextBox.Text) * Val(SalePriceTextBox.Text)

                Dim discount As Decimal = 0
                If Val(ProductDiscountBox.Text) > 0 Then
                    discount = amount * Val(ProductDiscountBox.Text) / 100
                End If
                amount = amount - discount
                TotalPriceBox.Text = AppUtilities.FormatAmount(Math.Round(amount, 2))
                TotalPriceBox.Text = AppUtilities.FormatAmount(amount)
            Else
                TotalPriceBox.Text = AppUtilities.FormatAmount(amount)
            End If

            ' Cess is filled only when cess is enabled and the invoice type is GST; otherwise the
            ' box keeps whatever ClearForm left.
            If My.Forms.DashboardForm.GstCessEnabled Then
                If TypeComboBox.SelectedItem.ToString = "GST" Then
                    If reader("CessRate") IsNot DBNull.Value Then
                        CessBox.Text = CStr(Val(reader("CessRate")))
                    End If
                End If
            End If

            ' The tax box shows the rate chosen above, which may be the apparel or footwear rate,
            ' or 0 if no rate was found.
            If TypeComboBox.SelectedItem.ToString = "GST" Then
                ItemTaxBox.Text = AppUtilities.FormatAmount(CDec(Val(taxRate)))
            End If

            UomComboBox.Focus()

            SerialNumberBox.Text = ""
            CodeTextBox.Text = ""
            If mrp <> String.Empty Then
                ' A whole-number MRP is shown without decimals, for example "250.00" becomes
                ' "250"; any other value is shown as read.
                If Val(mrp) = CInt(mrp) Then
                    MrpTextBox.Text = CStr(CInt(mrp))
                Else
                    MrpTextBox.Text = mrp
                End If
            Else
                MrpTextBox.Text = mrp
            End If

            ' Stores the tax-adjusted minimum price, not the raw database value.
            _lastMinSalePrice = minSalePrice

            ' The final "1" and the "PRODUCT MASTER" source label go to ShowProductDetails along
            ' with the Id, MRP, minimum price and trimmed unit.
            ShowProductDetails(code, "PRODUCT MASTER", String.Empty, mrp, minSalePrice, Trim(UomComboBox.Text), "1")
        Else
            ' When no product matches, only the serial box is cleared here; ClearForm has already
            ' reset the other fields.
            SerialNumberBox.Text = ""
        End If

        Finally
            ' Reader and connection are always closed, and the item-text handler is reattached,
            ' whether or not a row was found or an error occurred.
            If reader IsNot Nothing Then reader.Close()
            _connection.Close()
            AddHandler ItemTextBox.TextChanged, AddressOf FilterProductSuggestions
        End Try
        ' Runs after the Finally block and after the unit handler was reattached, so unlike the
        ' earlier unit assignments this one is not shielded from ProcessItemLookup.
        If Defaults.ShowLogo And defaultUnit <> String.Empty Then
            UomComboBox.Text = defaultUnit
        End If
    End Sub

End Class
