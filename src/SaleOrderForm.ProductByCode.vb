' Looks up one active, non-deleted, non-internal product by its code in a SQL Server Compact
' database and fills the sale line editor with its name, units, MRP, sale and minimum prices,
' discount, description, quantity, total, cess and tax, then passes the line on to
' LoadItemDetails. The sale price column is picked by _priceCategory and may be replaced by the
' product price list from BillingData. For GST invoices where stored prices include tax, each
' price is divided by one plus its rate, with apparel and footwear rates swapped in at or below a
' price limit. The shared _connection is opened and closed inside the call, and the item and unit
' change handlers are detached while fields are being set.
Imports System.Data.SqlServerCe

Partial Public Class SaleOrderForm
    Inherits System.Windows.Forms.Form

    'Tracks whether Transaction is Wholesale or Retail

    Friend Sub LoadProductByCode(ByVal productCode As String)
        'Forms Code to Query Database for Product Details
        If productCode <> "" Then
            ' Both flags are set before any field changes so other handlers on the form can see
            ' that a line is being loaded.
            _isEditing = True
            _eventsSuspended = True
            ' Detached so that setting ItemTextBox.Text from the product name does not raise the
            ' suggestion list; the outer Finally reattaches it even if the lookup throws.
            RemoveHandler ItemTextBox.TextChanged, AddressOf Me.ShowProductSuggestions
            Try
            ' Cleared first, so if no row matches the code the line stays empty and nothing
            ' further is filled.
            ClearItemFields()

            ' Values are kept as strings, and String.Empty means "no value" in every later test.
            Dim mrp, minSalePrice, salePrice, taxRate, defaultUnit As String
            mrp = String.Empty
            minSalePrice = String.Empty
            salePrice = String.Empty
            taxRate = String.Empty
            defaultUnit = String.Empty
            ' The connection is opened here and closed in the inner Finally, so it needs to be
            ' closed when this method is entered.
            _connection.Open()
            Dim reader As SqlCeDataReader = Nothing
            Try
            Dim query As String = "Select Id, ProductName, SalePrice, SalePrice2, SalePrice3, MinSalePrice, MRP, UoM, SaleDiscount, Description, CessRate, IGSTRate, SecondUnit, DefSalesUnit from ProductMaster where InternalProduct = 0 and Status = 1 and ProductCode = @ProductCode and Deleted = 0"
            Dim command As New SqlCeCommand(query, _connection)
            command.Parameters.AddWithValue("ProductCode", productCode)
            reader = command.ExecuteReader
            If reader.Read Then
                ' From here on productCode holds the product Id, so the price list lookup, product
                ' type lookup and LoadItemDetails all receive the Id rather than the typed code.
                productCode = reader("Id").ToString
                If Not reader("ProductName") Is DBNull.Value Then
                    ItemTextBox.Text = reader("ProductName").ToString
                End If
                ' Detached so that rebuilding or setting the unit list does not fire
                ' UomBox_SelectedIndexChanged while the line is half filled.
                RemoveHandler UomBox.SelectedIndexChanged, AddressOf Me.UomBox_SelectedIndexChanged
                ' When Defaults.ShowLogo is set, the unit box gets a fresh list of UoM plus
                ' SecondUnit and the default sales unit is remembered; otherwise only the text is
                ' set from UoM or blanked.
                If Defaults.ShowLogo Then
                    UomBox.DataSource = Nothing
                    UomBox.Items.Clear()
                    If Not reader("UoM") Is DBNull.Value Then
                        UomBox.Items.Add(reader("UoM").ToString)
                        UomBox.Text = reader("UoM").ToString
                    End If
                    If Not reader("SecondUnit") Is DBNull.Value Then
                        UomBox.Items.Add(reader("SecondUnit").ToString)
                    End If
                    If Not reader("DefSalesUnit") Is DBNull.Value Then
                        defaultUnit = reader("DefSalesUnit").ToString
                    End If
                    ' Reset on both paths so unit prices for the new product are captured again.
                    _firstUnitPricesSaved = False
                Else
                    If Not reader("UoM") Is DBNull.Value Then
                        UomBox.Text = reader("UoM").ToString
                    Else
                        UomBox.Text = ""
                    End If
                    _firstUnitPricesSaved = False
                End If
                AddHandler UomBox.SelectedIndexChanged, AddressOf Me.UomBox_SelectedIndexChanged
                If Not reader("MRP") Is DBNull.Value Then
                    mrp = reader("MRP").ToString
                    If mrp <> String.Empty Then
                        ' Whole amounts show without decimals: "250.00" gives Val 250 and CInt
                        ' 250, so 250 is shown; "99.5" gives 99.5 against CInt 100, so "99.5" is
                        ' kept.
                        If Val(mrp) = CInt(mrp) Then
                            MrpTextBox.Text = CInt(mrp)
                        Else
                            MrpTextBox.Text = mrp
                        End If
                    Else
                        MrpTextBox.Text = mrp
                    End If
                End If
                If Not reader("MinSalePrice") Is DBNull.Value Then
                    minSalePrice = reader("MinSalePrice").ToString
                    ' Holds the raw stored value for now; it is overwritten with the net,
                    ' formatted value further down.
                    _minSalePrice = minSalePrice
                End If

                Dim totalAmount As Decimal
                ' Category 0, 1 and 2 pick SalePrice, SalePrice2 and SalePrice3; any other value
                ' falls back to SalePrice.
                Select Case _priceCategory
                    Case 0
                        If Not reader("SalePrice") Is DBNull.Value Then
                            salePrice = reader("SalePrice").ToString
                        End If
                    Case 1
                        If Not reader("SalePrice2") Is DBNull.Value Then
                            salePrice = reader("SalePrice2").ToString
                        End If
                    Case 2
                        If Not reader("SalePrice3") Is DBNull.Value Then
                            salePrice = reader("SalePrice3").ToString
                        End If
                    Case Else
                        If Not reader("SalePrice") Is DBNull.Value Then
                            salePrice = reader("SalePrice").ToString
                        End If
                End Select
                If My.Forms.DashboardForm.UseProductPriceList Then
                    ' The returned array is read as MRP at 0, minimum price at 1 and the three
                    ' category prices at 2 to 4; it replaces the master values only when index 2
                    ' has a price.
                    Dim prices As String() = BillingData.GetProductPrices(productCode)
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
                ' Shown again because the price list may have replaced or blanked the MRP set
                ' above.
                If mrp <> String.Empty Then
                    If Val(mrp) = CInt(mrp) Then
                        MrpTextBox.Text = CInt(mrp)
                    Else
                        MrpTextBox.Text = mrp
                    End If
                Else
                    MrpTextBox.Text = mrp
                End If

                'Calculations for Price Products start here
                Dim productType As String = BillingData.GetProductType(productCode)
                ' The kind is looked up by the product name just shown, while the type uses the
                ' Id.
                Dim productKind As String = BillingData.GetProductTypeByName(ItemTextBox.Text)

                'Calculations for Sales Price
                If salePrice <> String.Empty Then

                    'If Non GST will show Actual Value Entered
                    If ClientTypeBox.SelectedItem.ToString = "Non GST" Or ClientTypeBox.SelectedItem.ToString = "Bill of Supply" Then
                        SalePriceTextBox.Text = AppUtilities.FormatAmount(Val(salePrice))
                    Else
                        'Most Of the Cases GST Tax Will Be Inclusive In This Case
                        If My.Forms.DashboardForm.SalePriceExcludesTax Then
                            SalePriceTextBox.Text = AppUtilities.FormatAmount(Val(salePrice))
                            ' Index 2 of the name-based tax lookup is taken as the rate, which is
                            ' later shown in ItemTaxBox for GST clients.
                            taxRate = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString)(2)
                        Else
                            Dim productTaxRate As String = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString)(2)
                            If productKind = "Product" Then
                                Select Case productType
                                    Case "Apparel"
                                        If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty Then
                                            ' The limit is compared against the tax-inclusive
                                            ' stored price; at or below it the apparel rate
                                            ' replaces the product's own rate.
                                            If Convert.ToDouble(CDec(Val(salePrice))) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                                productTaxRate = My.Forms.DashboardForm.ApparelTaxRate
                                            End If
                                        End If
                                    Case "Footwear"
                                        If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty Then
                                            If Convert.ToDouble(CDec(Val(salePrice))) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                                productTaxRate = My.Forms.DashboardForm.FootwearTaxRate
                                            End If
                                        End If
                                End Select
                            End If

                            taxRate = productTaxRate
                            If productTaxRate <> "" Then
                                ' Strips the included tax: price 118 at rate 18 gives 0.18, then
                                ' 1.18, then 118 / 1.18 = 100, shown as 100.00.
                                Dim divisor As Decimal = CDec(productTaxRate) / 100
                                divisor = divisor + 1
                                divisor = CDec(Val(salePrice)) / divisor
                                ' Format rounds to two places before FormatAmount is applied.
                                SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(Format(divisor, "0.00")))
                            Else
                                SalePriceTextBox.Text = AppUtilities.FormatAmount(Val(salePrice))
                            End If
                        End If
                    End If
                End If

                'Calculations for Min Sales Price
                If minSalePrice <> String.Empty Then
                    'For Non GST Invoice It will Show Actual Value 
                    If ClientTypeBox.SelectedItem.ToString = "Non GST" Or ClientTypeBox.SelectedItem.ToString = "Bill of Supply" Then
                        minSalePrice = AppUtilities.FormatAmount(Val(minSalePrice))
                    Else
                        'Most of Cases GST Will be Inclusive Tax in this case.
                        If My.Forms.DashboardForm.SalePriceExcludesTax Then
                            minSalePrice = AppUtilities.FormatAmount(Val(minSalePrice))
                        Else
                            ' The minimum price gets its own rate check against its own amount, so
                            ' it can be netted at a different rate from the sale price; taxRate is
                            ' not changed here.
                            Dim minPriceTaxRate As String = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString)(2)
                            If productKind = "Product" Then
                                Select Case productType
                                    Case "Apparel"
                                        If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty Then
                                            If Convert.ToDouble(CDec(Val(minSalePrice))) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                                minPriceTaxRate = My.Forms.DashboardForm.ApparelTaxRate
                                            End If
                                        End If
                                    Case "Footwear"
                                        If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty Then
                                            If Convert.ToDouble(CDec(Val(minSalePrice))) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                                minPriceTaxRate = My.Forms.DashboardForm.FootwearTaxRate
                                            End If
                                        End If
                                End Select
                            End If

                            If minPriceTaxRate <> "" Then
                                Dim minDivisor As Decimal = CDec(minPriceTaxRate) / 100
                                minDivisor = minDivisor + 1
                                minDivisor = CDec(Val(minSalePrice)) / minDivisor
                                minSalePrice = AppUtilities.FormatAmount(CDec(Format(minDivisor, "0.00")))
                            Else
                                minSalePrice = AppUtilities.FormatAmount(Val(minSalePrice))
                            End If
                        End If
                    End If
                End If

                ' The form field now holds the net, formatted minimum price used for later checks.
                _minSalePrice = minSalePrice

                If Not reader("SaleDiscount") Is DBNull.Value Then
                    ProductDiscountTextBox.Text = AppUtilities.FormatAmount(CDec(reader("SaleDiscount")))
                Else
                    ProductDiscountTextBox.Text = ""
                End If

                If Not reader("Description") Is DBNull.Value Then
                    ProductDescriptionTextBox.Text = reader("Description").ToString
                Else
                    ProductDescriptionTextBox.Text = ""
                End If
                ' A blank quantity defaults to 1 so a total can be shown right away.
                If Trim(QuantityTextBox.Text) = "" Then QuantityTextBox.Text = "1"
                totalAmount = 0
                If Val(QuantityTextBox.Text) <= 0 Then
                    TotalPriceTextBox.Text = AppUtilities.FormatAmount(totalAmount)
                Else
                    ' Uses the net price already placed in SalePriceTextBox, so the total excludes
                    ' included tax.
                    totalAmount = Val(QuantityTextBox.Text) * Val(SalePriceTextBox.Text)
                    Dim discountAmount As Decimal = 0
                    If Val(ProductDiscountTextBox.Text) > 0 Then
                        ' The discount is a percentage: quantity 2 at 100.00 with discount 10
                        ' gives 200 minus 20, so 180.00.
                        discountAmount = Convert.ToDouble(totalAmount) * Val(ProductDiscountTextBox.Text) / 100
                    End If
                    totalAmount = totalAmount - discountAmount
                    TotalPriceTextBox.Text = AppUtilities.FormatAmount(Decimal.Round(totalAmount, 2))
                    TotalPriceTextBox.Text = AppUtilities.FormatAmount(totalAmount)
                End If

                ' Cess is filled only when enabled on the dashboard and the client type is exactly
                ' GST.
                If My.Forms.DashboardForm.GstCessEnabled Then
                    If ClientTypeBox.SelectedItem.ToString = "GST" Then
                        If Not reader("CessRate") Is DBNull.Value Then
                            CessBox.Text = Val(reader("CessRate"))
                        End If
                    End If
                End If

                If ClientTypeBox.SelectedItem.ToString = "GST" Then
                    ItemTaxBox.Text = AppUtilities.FormatAmount(Val(taxRate))
                End If

                QuantityTextBox.Focus()
                ' The code box is emptied only after a product row was found.
                CodeTextBox.Text = ""
                ' Hands the line on with the Id, the source "PRODUCT MASTER", the final MRP and
                ' minimum price, the trimmed unit and a quantity of "1".
                LoadItemDetails(productCode, "PRODUCT MASTER", String.Empty, mrp, minSalePrice, Trim(UomBox.Text), "1")
            End If
            Finally
            ' Runs whether or not a row was found or an error occurred, so the reader and
            ' connection are not left open.
            If reader IsNot Nothing Then reader.Close()
            _connection.Close()
            End Try
            ' Applied after the reader is closed and only on the ShowLogo path. The unit handler
            ' is already back at this point, so a change here may reach UomBox_SelectedIndexChanged.
            If Defaults.ShowLogo And defaultUnit <> String.Empty Then UomBox.Text = defaultUnit
            Finally
            ' Restored last so suggestions resume on the next typed change, including after a
            ' failed lookup.
            AddHandler ItemTextBox.TextChanged, AddressOf Me.ShowProductSuggestions
            End Try
        End If
    End Sub
End Class
