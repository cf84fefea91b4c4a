' Fills the invoice line-entry fields from a product found by its code in a SQL Server Compact
' database. LoadProductByCode reads one active, non-internal, non-deleted ProductMaster row. From
' that row, an optional price list and settings on DashboardForm, it derives the displayed unit,
' sale price, minimum sale price, MRP, tax rate, discount and line total. Prices that include tax
' are turned back into pre-tax amounts, using an apparel or footwear slab rate when the price is
' at or under a set limit. The item search handler is detached for the lookup and reattached in
' the Finally block, and the form's shared connection is opened and closed within the call.
Imports System.Data.SqlServerCe

Partial Public Class InvoiceForm2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' An empty code does nothing. On a match, productCode is replaced by the row's Id, so the
    ''' price-list, product-type and ShowProductInfo calls below receive the Id rather than the
    ''' scanned code. When nothing matches, only the serial number box is cleared.
    ''' </summary>
    Friend Sub LoadProductByCode(productCode As String)
        If productCode <> "" Then
            Dim mrp, minSalePrice, salePrice, taxRate, defaultSalesUnit As String
            ' Both flags are set true here and are not cleared anywhere in this method.
            IsLookupSuspended = True

            IsScanPending = True
            ' Detached so that writing the product name into ItemTextBox below does not start
            ' another item search; the Finally block attaches it again.
            RemoveHandler Me.ItemTextBox.TextChanged, AddressOf Me.OnItemSearchTextChanged

            ClearProductFields()


            ' Each price holder starts empty, and an empty string later means no value, so the tax
            ' conversion and MRP formatting steps are skipped for it.
            mrp = String.Empty
            minSalePrice = String.Empty
            salePrice = String.Empty
            taxRate = String.Empty
            defaultSalesUnit = String.Empty
            Dim codereader As SqlCeDataReader = Nothing
            Me._sqlConnection.Open()
            Try
            ' Only the first returned row is read, even if several rows share the code.
            Dim query As String = "Select Id, ProductName, SalePrice, SalePrice2, SalePrice3, MinSalePrice, MRP, UoM, SaleDiscount, Description, CessRate, IgstRate, SecondUnit, DefSalesUnit from ProductMaster where InternalProduct = 0 and ProductCode = @ProductCode and Deleted = 0 and Status = 1"
            Dim codecmd As New SqlCeCommand(query, Me._sqlConnection)
            codecmd.Parameters.AddWithValue("ProductCode", productCode)
            codereader = codecmd.ExecuteReader()

            If codereader.Read Then


                productCode = codereader("Id").ToString
                If codereader("ProductName") Is DBNull.Value = False Then
                    Me.ItemTextBox.Text = codereader("ProductName").ToString
                End If

                ' Unhooked while the unit list is rebuilt and its text set, so these changes do
                ' not run the unit-change handler; it is hooked back after both branches.
                RemoveHandler UomComboBox.SelectedIndexChanged, New EventHandler(AddressOf UomComboBox_SelectedIndexChanged)
                ' With ShowLogo on, the combo is rebuilt with the base unit first and the second
                ' unit after it; otherwise only its text is set to the base unit, or cleared when
                ' there is none.
                If Defaults.ShowLogo = True Then
                    Me.UomComboBox.DataSource = Nothing
                    Me.UomComboBox.Items.Clear()

                    If codereader("UoM") Is DBNull.Value = False Then
                        Me.UomComboBox.Items.Add(codereader("UoM").ToString)
                        Me.UomComboBox.Text = codereader("UoM").ToString
                    End If

                    If codereader("SecondUnit") Is DBNull.Value = False Then
                        Me.UomComboBox.Items.Add(codereader("SecondUnit").ToString)
                    End If

                    If codereader("DefSalesUnit") Is DBNull.Value = False Then
                        ' Kept aside and applied only after the reader and connection are closed,
                        ' where it overrides the base unit chosen here.
                        defaultSalesUnit = codereader("DefSalesUnit").ToString
                    End If

                    IsUnitChanging = False
                Else

                    If codereader("UoM") Is DBNull.Value = False Then
                        Me.UomComboBox.Text = codereader("UoM").ToString
                    Else
                        Me.UomComboBox.Text = ""
                    End If
                    IsUnitChanging = False
                End If

                AddHandler Me.UomComboBox.SelectedIndexChanged, New EventHandler(AddressOf Me.UomComboBox_SelectedIndexChanged)

                If codereader("MRP") Is DBNull.Value = False Then
                    mrp = codereader("MRP").ToString
                End If
                If codereader("MinSalePrice") Is DBNull.Value = False Then
                    minSalePrice = codereader("MinSalePrice").ToString
                End If
                ' _priceCategory picks the price column: 0 uses SalePrice, 1 SalePrice2, 2
                ' SalePrice3, and any other value falls back to SalePrice.
                Select Case Me._priceCategory
                    Case 0
                        If codereader("SalePrice") Is DBNull.Value = False Then
                            salePrice = codereader("SalePrice").ToString
                        End If
                    Case 1
                        If codereader("SalePrice2") Is DBNull.Value = False Then
                            salePrice = codereader("SalePrice2").ToString
                        End If
                    Case 2
                        If codereader("SalePrice3") Is DBNull.Value = False Then
                            salePrice = codereader("SalePrice3").ToString
                        End If
                    Case Else
                        If codereader("SalePrice") Is DBNull.Value = False Then
                            salePrice = codereader("SalePrice").ToString
                        End If
                End Select
                If My.Forms.DashboardForm.UseProductPriceList Then
                    ' The array is read by position: 0 is MRP, 1 is the minimum price, and 2 to 4
                    ' are the sale prices for categories 0 to 2. The list overrides the master
                    ' values only when entry 2 is non-empty, and then an empty MRP or minimum
                    ' clears the master value instead of keeping it.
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

                        Select Case Me._priceCategory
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
                ' The type is looked up by Id and the kind by the displayed name; both are used
                ' only when converting tax-inclusive prices.
                Dim productType As String = BillingData.GetProductType(productCode)
                Dim productKind As String = BillingData.GetProductTypeByName(Me.ItemTextBox.Text)
                If salePrice <> String.Empty Then
                    ' Non GST and Bill of Supply invoices, and GST invoices whose prices exclude
                    ' tax, show the stored price unchanged; only tax-inclusive GST prices are
                    ' divided down.
                    If Me.TypeComboBox.SelectedItem.ToString() = "Non GST" OrElse Me.TypeComboBox.SelectedItem.ToString() = "Bill of Supply" Then
                        Me.SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(Val(salePrice)))
                    Else
                        If My.Forms.DashboardForm.SalePriceExcludesTax Then
                            Me.SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(Val(salePrice)))
                            ' Element 2 of the returned tax-rate array is taken as the rate later
                            ' shown in the item tax combo.
                            taxRate = BillingData.GetProductTaxRatesByName(codereader("ProductName").ToString())(2)
                        Else
                            '--- for price including tax entry --------
                            Dim slabTaxRate As String = BillingData.GetProductTaxRatesByName(codereader("ProductName").ToString())(2)

                            If productKind = "Product" Then
                                If productType = "Apparel" Then


                                    ' The slab override applies only when a limit is set and the
                                    ' price is at or below it. For example, with a limit of 1000,
                                    ' a price of 999 replaces the product rate with
                                    ' ApparelTaxRate, while 1001 keeps the product rate.
                                    If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty AndAlso CDec(Val(salePrice)) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                        slabTaxRate = My.Forms.DashboardForm.ApparelTaxRate
                                    End If

                                ElseIf productType = "Footwear" Then
                                    If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty AndAlso CDec(Val(salePrice)) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                        slabTaxRate = My.Forms.DashboardForm.FootwearTaxRate
                                    End If
                                End If
                            End If

                            taxRate = slabTaxRate

                            If slabTaxRate = "" Then
                                Me.SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(Val(salePrice)))
                            Else
                                ' Removes tax from the inclusive price as price / (1 + rate /
                                ' 100). For a price of 1050 and a rate of 5 the divisor is 1.05,
                                ' and the box shows 1000.00.
                                Dim rateFactor As Decimal = CDec(slabTaxRate) / 100
                                rateFactor = rateFactor + 1
                                rateFactor = CDec(Val(salePrice)) / rateFactor

                                Me.SalePriceTextBox.Text = AppUtilities.FormatAmount(Format(rateFactor, "0.00"))
                            End If
                        End If
                    End If
                Else

                    ' With no sale price, the tax rate is still fetched for GST invoices so the
                    ' tax combo is filled.
                    If Me.TypeComboBox.SelectedItem.ToString() = "GST" Then

                        taxRate = BillingData.GetProductTaxRatesByName(codereader("ProductName").ToString())(2)
                    End If

                End If
                ' The minimum price goes through the same tax conversion as the sale price, but
                ' the slab limit is checked against the minimum price itself, and the rate found
                ' here is not stored in taxRate.
                If minSalePrice <> String.Empty Then
                    If Me.TypeComboBox.SelectedItem.ToString() = "Non GST" OrElse Me.TypeComboBox.SelectedItem.ToString() = "Bill of Supply" Then
                        minSalePrice = AppUtilities.FormatAmount(Val(minSalePrice))
                    Else
                        If My.Forms.DashboardForm.SalePriceExcludesTax Then
                            minSalePrice = AppUtilities.FormatAmount(Val(minSalePrice))
                        Else
                            '--- for price including tax entry --------
                            Dim slabTaxRate As String = BillingData.GetProductTaxRatesByName(codereader("ProductName").ToString())(2)
                            If productKind = "Product" Then
                                If productType = "Apparel" Then


                                    If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty AndAlso CDec(Val(minSalePrice)) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                        slabTaxRate = My.Forms.DashboardForm.ApparelTaxRate
                                    End If

                                ElseIf productType = "Footwear" Then
                                    If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty AndAlso CDec(Val(minSalePrice)) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                        slabTaxRate = My.Forms.DashboardForm.FootwearTaxRate
                                    End If
                                End If
                            End If

                            If slabTaxRate = "" Then
                                minSalePrice = AppUtilities.FormatAmount(Val(minSalePrice))
                            Else
                                Dim rateFactor As Decimal = CDec(slabTaxRate) / 100
                                rateFactor = rateFactor + 1
                                rateFactor = CDec(Val(minSalePrice)) / rateFactor

                                minSalePrice = AppUtilities.FormatAmount(Format(rateFactor, "0.00"))
                            End If
                        End If
                    End If
                End If
                If codereader("SaleDiscount") Is DBNull.Value = False Then
                    Me.ProductDiscountTextBox.Text = AppUtilities.FormatAmount(codereader("SaleDiscount"))
                Else
                    Me.ProductDiscountTextBox.Text = ""
                End If
                If codereader("Description") Is DBNull.Value = False Then
                    Me.ProductDescriptionTextBox.Text = codereader("Description").ToString
                Else
                    Me.ProductDescriptionTextBox.Text = ""
                End If
                ' An empty quantity defaults to 1 so the total below reflects one unit.
                If Trim(Me.QuantityTextBox.Text) = "" Then
                    Me.QuantityTextBox.Text = "1"
                End If

                Dim total As Decimal = 0.0
                ' A zero or negative quantity gives a total of 0.
                If Val(Me.QuantityTextBox.Text) <= 0 Then
                    Me.TotalPriceTextBox.Text = AppUtilities.FormatAmount(total)

                Else

                    ' The total uses the pre-tax price already placed in SalePriceTextBox, less a
                    ' percentage discount. For example, quantity 2, price 100 and discount 10 give
                    ' 200 - 20 = 180.
                    total = CDec(Val(Me.QuantityTextBox.Text) * Val(Me.SalePriceTextBox.Text))

                    Dim discount As Decimal = 0.0
                    If Val(Me.ProductDiscountTextBox.Text) > 0 Then
                        discount = Convert.ToDecimal(total) * Val(Me.ProductDiscountTextBox.Text) / 100

                    End If

                    total = total - discount
                    Me.TotalPriceTextBox.Text = AppUtilities.FormatAmount(Decimal.Round(total, 2))
                    Me.TotalPriceTextBox.Text = AppUtilities.FormatAmount(total)
                End If

                If My.Forms.DashboardForm.GstCessEnabled Then
                    If Me.TypeComboBox.SelectedItem.ToString() = "GST" Then
                        If codereader("CessRate") Is DBNull.Value = False Then
                            ' Val turns the stored rate into a plain number before it is shown in
                            ' the cess combo.
                            Me.CessComboBox.Text = CStr(Val(codereader("CessRate")))
                        End If
                    End If
                End If

                ' When no rate was found, taxRate is empty, Val gives 0 and a formatted zero is
                ' shown.
                If Me.TypeComboBox.SelectedItem.ToString() = "GST" Then
                    Me.ItemTaxComboBox.Text = AppUtilities.FormatAmount(CDec(Val(taxRate)))
                End If

                Me.UomComboBox.Focus()

                ' The serial number and code boxes are cleared after a product loads, ready for
                ' the next entry.
                Me.SerialNoTextBox.Text = ""
                Me.CodeTextBox.Text = ""

                If mrp <> String.Empty Then
                    ' Whole MRPs are shown without decimals, so "120.00" shows as 120. A value
                    ' like "12.5" differs from CInt's 12 and is shown as stored.
                    If Val(mrp) = CInt(mrp) Then
                        Me.MrpTextBox.Text = CStr(CInt(mrp))
                    Else
                        Me.MrpTextBox.Text = mrp
                    End If


                Else
                    Me.MrpTextBox.Text = mrp
                End If

                ' The converted minimum price is kept in _minSalePriceText and passed to
                ' ShowProductInfo, along with the MRP and the current unit, under the source label
                ' PRODUCT MASTER.
                _minSalePriceText = minSalePrice
                ShowProductInfo(productCode, "PRODUCT MASTER", String.Empty, mrp, minSalePrice, Trim(Me.UomComboBox.Text), "1")
            Else

                Me.SerialNoTextBox.Text = ""
            End If

            codereader.Close()
            Me._sqlConnection.Close()
            ' Applied last so the product's default sales unit replaces the base unit, after
            ' ShowProductInfo has already received the base unit.
            If Defaults.ShowLogo And defaultSalesUnit <> String.Empty Then
                Me.UomComboBox.Text = defaultSalesUnit
            End If

            Finally
                ' Runs however the Try block exits, so the reader and connection are closed and
                ' the item search handler is reattached even if a query or conversion throws.
                If codereader IsNot Nothing Then codereader.Close()
                Me._sqlConnection.Close()
                AddHandler Me.ItemTextBox.TextChanged, AddressOf Me.OnItemSearchTextChanged
            End Try


        End If
    End Sub

End Class
