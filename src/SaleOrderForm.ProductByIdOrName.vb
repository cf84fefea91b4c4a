' Fills the sale-order line editor from one ProductMaster row and keeps the line total current as
' quantity, price or discount change. The row is found either by Id or by name. Both loaders read
' it through the shared _connection and pick a price by _priceCategory. They may replace MRP,
' minimum and price with the product price list, and for tax-inclusive GST entry they divide the
' tax out before writing SalePriceTextBox. They then set discount, description, quantity, total,
' cess, tax rate and MRP, store _minSalePrice and hand off to LoadItemDetails, applying the
' default sales unit only after the connection closes. Three TextChanged handlers recompute
' TotalPriceTextBox as quantity times price less a percentage discount, and the loaders' writes to
' those boxes fire them along the way.
Imports System.Data.SqlServerCe

Partial Public Class SaleOrderForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads the active product (Deleted = 0, Status = 1) with the given Id into the line fields,
    ''' or blanks the line when nothing matches. The caller must leave _connection closed, since
    ''' this method opens it itself and opening an already open SqlCeConnection throws.
    ''' </summary>
    Private Sub LoadProductById2(ByVal ProductID As String)
        ' These start empty so that a NULL column, or a price list entry without a value, leaves
        ' them empty and the later <> String.Empty checks skip their formatting.
        Dim prodMRP As String = String.Empty
        Dim PMinSalePrice As String = String.Empty
        Dim PPrice As String = String.Empty
        Dim hsnCode As String = String.Empty
        Dim prodUoM As String = String.Empty
        ' Declared before the Try as Nothing so the Finally can tell whether ExecuteReader got as
        ' far as returning a reader.
        Dim prodSelDtR As SqlCeDataReader = Nothing
        ' Open sits outside the Try, so if it throws the Finally is not reached and this call has
        ' nothing to close.
        _connection.Open()
        Try
        Dim prodSelQry As String = "Select ProductName, UoM, SalePrice, SaleDiscount, Description, MinSalePrice, MRP, SalePrice2, SalePrice3, CessRate, IgstRate, SecondUnit, DefSalesUnit from ProductMaster where Id = @Id and Deleted = 0 and Status = 1"
        Dim prodSelCmd As New SqlCeCommand(prodSelQry, _connection)
        prodSelCmd.Parameters.AddWithValue("Id", ProductID)
        prodSelDtR = prodSelCmd.ExecuteReader
        ' Only the first row is read; no matching active row sends control to the Else branch that
        ' clears the line.
        If prodSelDtR.Read Then
            ' The handler is detached while UomBox is rebuilt and given its base unit, so clearing
            ' items and setting Text here do not run UomBox_SelectedIndexChanged against a
            ' half-loaded line.
            RemoveHandler UomBox.SelectedIndexChanged, AddressOf UomBox_SelectedIndexChanged
            ' With Defaults.ShowLogo set, UomBox becomes a list of the base UoM and, when present,
            ' SecondUnit, and DefSalesUnit is held back in prodUoM to be applied after the Try;
            ' otherwise only the base unit text is shown.
            If Defaults.ShowLogo = True Then
                UomBox.DataSource = Nothing
                UomBox.Items.Clear()
                If prodSelDtR.Item("UoM") IsNot DBNull.Value Then
                    UomBox.Items.Add(prodSelDtR.Item("UoM").ToString)
                    UomBox.Text = prodSelDtR.Item("UoM").ToString
                End If
                If prodSelDtR.Item("SecondUnit") IsNot DBNull.Value Then
                    UomBox.Items.Add(prodSelDtR.Item("SecondUnit").ToString)
                End If
                If prodSelDtR.Item("DefSalesUnit") IsNot DBNull.Value Then
                    prodUoM = prodSelDtR.Item("DefSalesUnit").ToString
                End If
                ' Reset on each successful load in both branches, so the flag never carries over
                ' from the previous product.
                _firstUnitPricesSaved = False
            Else
                If prodSelDtR.Item("UoM") IsNot DBNull.Value Then
                    UomBox.Text = prodSelDtR.Item("UoM").ToString
                Else
                    UomBox.Text = ""
                End If
                _firstUnitPricesSaved = False
            End If
            AddHandler UomBox.SelectedIndexChanged, AddressOf UomBox_SelectedIndexChanged
            ' MRP and minimum price are kept as raw column text here; their formatting happens
            ' after the tax handling below.
            If prodSelDtR.Item("MRP") IsNot DBNull.Value Then
                prodMRP = prodSelDtR.Item("MRP").ToString
            End If
            If prodSelDtR.Item("MinSalePrice") IsNot DBNull.Value Then
                PMinSalePrice = prodSelDtR.Item("MinSalePrice").ToString
            End If
            ' _priceCategory chooses the price column: 0 uses SalePrice, 1 SalePrice2, 2
            ' SalePrice3, and any other value falls back to SalePrice. A NULL in the chosen column
            ' leaves PPrice empty.
            Select Case _priceCategory
                Case 0
                    If prodSelDtR.Item("SalePrice") IsNot DBNull.Value Then
                        PPrice = AppUtilities.FormatAmount(prodSelDtR.Item("SalePrice"))
                    End If
                Case 1
                    If prodSelDtR.Item("SalePrice2") IsNot DBNull.Value Then
                        PPrice = AppUtilities.FormatAmount(prodSelDtR.Item("SalePrice2"))
                    End If
                Case 2
                    If prodSelDtR.Item("SalePrice3") IsNot DBNull.Value Then
                        PPrice = AppUtilities.FormatAmount(prodSelDtR.Item("SalePrice3"))
                    End If
                Case Else
                    If prodSelDtR.Item("SalePrice") IsNot DBNull.Value Then
                        PPrice = AppUtilities.FormatAmount(prodSelDtR.Item("SalePrice"))
                    End If
            End Select
            ' With the price list on, an entry whose element 2 is non-empty replaces the master
            ' values: element 0 becomes the MRP, element 1 the minimum price, and elements 2, 3
            ' and 4 the price for categories 0, 1 and 2. Empty elements 0 or 1 clear the master
            ' MRP or minimum rather than keep it; an empty element 2 leaves every master value in
            ' place.
            If My.Forms.DashboardForm.UseProductPriceList = True Then
                Dim batchData() As String = BillingData.GetProductPrices(ProductID)
                If batchData(2) <> String.Empty Then
                    If batchData(0) <> String.Empty Then
                        prodMRP = batchData(0)
                    Else
                        prodMRP = String.Empty
                    End If
                    If batchData(1) <> String.Empty Then
                        PMinSalePrice = batchData(1)
                    Else
                        PMinSalePrice = String.Empty
                    End If
                    Select Case _priceCategory
                        Case 0
                            PPrice = batchData(2)
                        Case 1
                            PPrice = batchData(3)
                        Case 2
                            PPrice = batchData(4)
                        Case Else
                            PPrice = batchData(2)
                    End Select
                End If
            End If
            ' gstClass and prodType feed the Apparel and Footwear rate override below, which
            ' applies only when prodType is "Product".
            Dim gstClass As String = BillingData.GetProductType(ProductID)
            Dim prodType As String = BillingData.GetProductTypeByName(prodSelDtR.Item("ProductName").ToString)
            ' An empty PPrice leaves SalePriceTextBox holding whatever it had before; only the tax
            ' rate is fetched, and only for a GST line.
            If PPrice <> String.Empty Then
                ' For Non GST and Bill of Supply the price is shown as stored and hsnCode stays
                ' empty; ItemTaxBox is written only for GST lines anyway.
                If ClientTypeBox.SelectedItem.ToString = "Non GST" OrElse ClientTypeBox.SelectedItem.ToString = "Bill of Supply" Then
                    SalePriceTextBox.Text = AppUtilities.FormatAmount(Val(PPrice))
                ElseIf My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                    SalePriceTextBox.Text = AppUtilities.FormatAmount(Val(PPrice))
                    hsnCode = BillingData.GetProductTaxRatesByName(prodSelDtR.Item("ProductName").ToString)(2)
                Else
                    ' Otherwise the stored price includes tax. The rate starts as element 2 of the
                    ' product's tax rates and, for Apparel or Footwear products at or below the
                    ' configured limit, is replaced by ApparelTaxRate or FootwearTaxRate; an empty
                    ' limit turns the override off.
                    Dim prodGSTPerc As String = BillingData.GetProductTaxRatesByName(prodSelDtR.Item("ProductName").ToString)(2)
                    If prodType = "Product" Then
                        If gstClass = "Apparel" Then
                            If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty Then
                                ' The comparison is inclusive: with a limit of 1000, a price of
                                ' exactly 1000 takes ApparelTaxRate while 1000.01 keeps the
                                ' product's own rate.
                                If CDec(Val(PPrice)) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                    prodGSTPerc = My.Forms.DashboardForm.ApparelTaxRate
                                End If
                            End If
                        ElseIf gstClass = "Footwear" Then
                            If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty Then
                                If CDec(Val(PPrice)) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                    prodGSTPerc = My.Forms.DashboardForm.FootwearTaxRate
                                End If
                            End If
                        End If
                    End If
                    ' The rate actually used, after any override, is what ItemTaxBox shows later.
                    hsnCode = prodGSTPerc
                    If prodGSTPerc <> "" Then
                        ' The tax is divided out: for a price of 1180 at rate 18 the divisor is 18
                        ' / 100 + 1 = 1.18 and the shown price is 1180 / 1.18 = 1000.00. An empty
                        ' rate shows the price as stored.
                        Dim calcPrice As Decimal = CDec(prodGSTPerc) / 100
                        calcPrice += 1
                        calcPrice = CDec(Val(PPrice)) / calcPrice
                        SalePriceTextBox.Text = AppUtilities.FormatAmount(Format(calcPrice, "0.00"))
                    Else
                        SalePriceTextBox.Text = AppUtilities.FormatAmount(Val(PPrice))
                    End If
                End If
            Else
                If ClientTypeBox.SelectedItem.ToString = "GST" Then
                    hsnCode = BillingData.GetProductTaxRatesByName(prodSelDtR.Item("ProductName").ToString)(2)
                End If
            End If
            ' The minimum price goes through the same client-type and tax handling as the sale
            ' price. Its Apparel and Footwear limit check compares the minimum price itself, so it
            ' can get a different rate from the sale price. This path never touches hsnCode.
            If PMinSalePrice <> String.Empty Then
                If ClientTypeBox.SelectedItem.ToString = "Non GST" OrElse ClientTypeBox.SelectedItem.ToString = "Bill of Supply" Then
                    PMinSalePrice = AppUtilities.FormatAmount(Val(PMinSalePrice))
                ElseIf My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                    PMinSalePrice = AppUtilities.FormatAmount(Val(PMinSalePrice))
                Else
                    Dim prodGSTPerc As String = BillingData.GetProductTaxRatesByName(prodSelDtR.Item("ProductName").ToString)(2)
                    If prodType = "Product" Then
                        If gstClass = "Apparel" Then
                            If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty Then
                                If CDec(Val(PMinSalePrice)) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                    prodGSTPerc = My.Forms.DashboardForm.ApparelTaxRate
                                End If
                            End If
                        ElseIf gstClass = "Footwear" Then
                            If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty Then
                                If CDec(Val(PMinSalePrice)) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                    prodGSTPerc = My.Forms.DashboardForm.FootwearTaxRate
                                End If
                            End If
                        End If
                    End If
                    If prodGSTPerc <> "" Then
                        Dim calcPrice As Decimal = CDec(prodGSTPerc) / 100
                        calcPrice += 1
                        calcPrice = CDec(Val(PMinSalePrice)) / calcPrice
                        PMinSalePrice = AppUtilities.FormatAmount(Format(calcPrice, "0.00"))
                    Else
                        PMinSalePrice = AppUtilities.FormatAmount(Val(PMinSalePrice))
                    End If
                End If
            End If
            ' Writing these boxes raises their TextChanged handlers, as the SalePriceTextBox write
            ' above already did, so totals are computed on partly loaded values; the total is
            ' worked out again below once every field is set.
            If prodSelDtR.Item("SaleDiscount") IsNot DBNull.Value Then
                ProductDiscountTextBox.Text = AppUtilities.FormatAmount(prodSelDtR.Item("SaleDiscount"))
            Else
                ProductDiscountTextBox.Text = ""
            End If
            If prodSelDtR.Item("Description") IsNot DBNull.Value Then
                ProductDescriptionTextBox.Text = prodSelDtR.Item("Description").ToString
            Else
                ProductDescriptionTextBox.Text = ""
            End If
            ' A blank quantity defaults to 1, which also fires RecalculateNetAmount; a quantity
            ' the user already typed is kept.
            If Trim(QuantityTextBox.Text) = "" Then
                QuantityTextBox.Text = "1"
            End If
            ' Same formula as the TextChanged handlers: quantity 2, price 100.00 and discount 10
            ' give 200 - 200 * 10 / 100 = 180. A quantity of zero or below shows 0.
            Dim PTotalPrice As Decimal = 0.0
            If Val(QuantityTextBox.Text) <= 0.0 Then
                TotalPriceTextBox.Text = AppUtilities.FormatAmount(PTotalPrice)
            Else
                PTotalPrice = Val(QuantityTextBox.Text) * Val(SalePriceTextBox.Text)
                Dim PDiscount As Decimal = 0.0
                If Val(ProductDiscountTextBox.Text) > 0.0 Then
                    PDiscount = PTotalPrice * Val(ProductDiscountTextBox.Text) / 100
                End If
                PTotalPrice -= PDiscount
                TotalPriceTextBox.Text = AppUtilities.FormatAmount(Decimal.Round(PTotalPrice, 2))
                TotalPriceTextBox.Text = AppUtilities.FormatAmount(PTotalPrice)
            End If
            ' Cess is filled only when cess is enabled, the line is GST and CessRate is not NULL;
            ' otherwise CessBox keeps its previous text.
            If My.Forms.DashboardForm.GstCessEnabled = True AndAlso ClientTypeBox.SelectedItem.ToString = "GST" Then
                If prodSelDtR.Item("CessRate") IsNot DBNull.Value Then
                    CessBox.Text = Val(prodSelDtR.Item("CessRate"))
                End If
            End If
            ' Val of an empty hsnCode is 0, so a GST line with no rate found shows a formatted
            ' zero.
            If ClientTypeBox.SelectedItem.ToString = "GST" Then
                ItemTaxBox.Text = AppUtilities.FormatAmount(Val(hsnCode))
            End If
            ' A whole-number MRP is shown without decimals. "250.00" gives Val 250 and CInt 250,
            ' so 250 is shown, while "99.5" gives 99.5 against CInt 100 and is shown as stored.
            If prodMRP <> String.Empty Then
                If Val(prodMRP) = CInt(prodMRP) Then
                    MrpTextBox.Text = CInt(prodMRP)
                Else
                    MrpTextBox.Text = prodMRP
                End If
            Else
                MrpTextBox.Text = prodMRP
            End If
            ' The tax-adjusted minimum price is kept in _minSalePrice and also passed on to
            ' LoadItemDetails.
            _minSalePrice = PMinSalePrice
            ' The unit passed on is the base unit set above, because DefSalesUnit is applied only
            ' after the Try.
            LoadItemDetails(ProductID, "PRODUCT MASTER", String.Empty, prodMRP, PMinSalePrice, Trim(UomBox.Text), "1")
        Else
            ' No active product matched. The unit is cleared with the handler detached so that
            ' UomBox_SelectedIndexChanged does not run on the empty line.
            ItemTaxBox.Text = ""
            RemoveHandler UomBox.SelectedIndexChanged, AddressOf UomBox_SelectedIndexChanged
            UomBox.Text = ""
            _firstUnitPricesSaved = False
            AddHandler UomBox.SelectedIndexChanged, AddressOf UomBox_SelectedIndexChanged
            MrpTextBox.Text = ""
            ' Clearing QuantityTextBox and SalePriceTextBox fires their handlers, which set
            ' TotalPriceTextBox to 0 because Val of a blank quantity is 0.
            QuantityTextBox.Text = ""
            SalePriceTextBox.Text = ""
            ProductDiscountTextBox.Text = ""
            ProductDescriptionTextBox.Text = ""
            CessBox.Text = ""
            PriceInfoLabel.Visible = False
        End If
        Finally
            ' The reader is closed before the connection on every way out of the Try, exceptions
            ' included.
            If prodSelDtR IsNot Nothing Then prodSelDtR.Close()
            _connection.Close()
        End Try
        ' This runs after the reader and connection are closed, with the handler attached again.
        ' Picking the default sales unit can therefore raise UomBox_SelectedIndexChanged.
        If Defaults.ShowLogo = True And prodUoM <> String.Empty Then
            UomBox.Text = prodUoM
        End If
    End Sub

    ''' <summary>
    ''' Same steps as LoadProductById2, but matched on ProductName; the row's Id is read back for
    ''' the price list, product type and LoadItemDetails. If several active rows share the name,
    ''' only the first one the reader returns is used.
    ''' </summary>
    Private Sub LoadProductByName(ByVal ProductName As String)
        Dim prodMRP As String = String.Empty
        Dim PMinSalePrice As String = String.Empty
        Dim PPrice As String = String.Empty
        Dim hsnCode As String = String.Empty
        Dim prodUoM As String = String.Empty
        Dim prodSelDtR As SqlCeDataReader = Nothing
        _connection.Open()
        Try
        ' Selects Id in place of ProductName, since the name is already known and the Id is needed
        ' for the lookups keyed by Id.
        Dim prodSelQry As String = "Select Id, UoM, SalePrice, SaleDiscount, Description, MinSalePrice, MRP, SalePrice2, SalePrice3, CessRate, IgstRate, SecondUnit, DefSalesUnit from ProductMaster where ProductName = @ProductName and Deleted = 0 and Status = 1"
        Dim prodSelCmd As New SqlCeCommand(prodSelQry, _connection)
        prodSelCmd.Parameters.AddWithValue("ProductName", ProductName)
        prodSelDtR = prodSelCmd.ExecuteReader
        If prodSelDtR.Read Then
            RemoveHandler UomBox.SelectedIndexChanged, AddressOf UomBox_SelectedIndexChanged
            If Defaults.ShowLogo = True Then
                UomBox.DataSource = Nothing
                UomBox.Items.Clear()
                If prodSelDtR.Item("UoM") IsNot DBNull.Value Then
                    UomBox.Items.Add(prodSelDtR.Item("UoM").ToString)
                    UomBox.Text = prodSelDtR.Item("UoM").ToString
                End If
                If prodSelDtR.Item("SecondUnit") IsNot DBNull.Value Then
                    UomBox.Items.Add(prodSelDtR.Item("SecondUnit").ToString)
                End If
                If prodSelDtR.Item("DefSalesUnit") IsNot DBNull.Value Then
                    prodUoM = prodSelDtR.Item("DefSalesUnit").ToString
                End If
                _firstUnitPricesSaved = False
            Else
                If prodSelDtR.Item("UoM") IsNot DBNull.Value Then
                    UomBox.Text = prodSelDtR.Item("UoM").ToString
                Else
                    UomBox.Text = ""
                End If
                _firstUnitPricesSaved = False
            End If
            AddHandler UomBox.SelectedIndexChanged, AddressOf UomBox_SelectedIndexChanged
            If prodSelDtR.Item("MRP") IsNot DBNull.Value Then
                prodMRP = prodSelDtR.Item("MRP").ToString
            End If
            If prodSelDtR.Item("MinSalePrice") IsNot DBNull.Value Then
                PMinSalePrice = prodSelDtR.Item("MinSalePrice").ToString
            End If
            Select Case _priceCategory
                Case 0
                    If prodSelDtR.Item("SalePrice") IsNot DBNull.Value Then
                        PPrice = AppUtilities.FormatAmount(prodSelDtR.Item("SalePrice"))
                    End If
                Case 1
                    If prodSelDtR.Item("SalePrice2") IsNot DBNull.Value Then
                        PPrice = AppUtilities.FormatAmount(prodSelDtR.Item("SalePrice2"))
                    End If
                Case 2
                    If prodSelDtR.Item("SalePrice3") IsNot DBNull.Value Then
                        PPrice = AppUtilities.FormatAmount(prodSelDtR.Item("SalePrice3"))
                    End If
                Case Else
                    If prodSelDtR.Item("SalePrice") IsNot DBNull.Value Then
                        PPrice = AppUtilities.FormatAmount(prodSelDtR.Item("SalePrice"))
                    End If
            End Select
            ' The price list lookup is keyed by the Id read from the row; the same element rules
            ' as in LoadProductById2 apply.
            If My.Forms.DashboardForm.UseProductPriceList = True Then
                Dim batchData() As String = BillingData.GetProductPrices(prodSelDtR.Item("Id").ToString)
                If batchData(2) <> String.Empty Then
                    If batchData(0) <> String.Empty Then
                        prodMRP = batchData(0)
                    Else
                        prodMRP = String.Empty
                    End If
                    If batchData(1) <> String.Empty Then
                        PMinSalePrice = batchData(1)
                    Else
                        PMinSalePrice = String.Empty
                    End If
                    Select Case _priceCategory
                        Case 0
                            PPrice = batchData(2)
                        Case 1
                            PPrice = batchData(3)
                        Case 2
                            PPrice = batchData(4)
                        Case Else
                            PPrice = batchData(2)
                    End Select
                End If
            End If
            ' Here the type lookups use the row's Id and the caller's name, where LoadProductById2
            ' uses the caller's Id and the row's name.
            Dim gstClass As String = BillingData.GetProductType(prodSelDtR.Item("Id").ToString)
            Dim prodType As String = BillingData.GetProductTypeByName(ProductName)
            If PPrice <> String.Empty Then
                If ClientTypeBox.SelectedItem.ToString = "Non GST" OrElse ClientTypeBox.SelectedItem.ToString = "Bill of Supply" Then
                    SalePriceTextBox.Text = AppUtilities.FormatAmount(Val(PPrice))
                ElseIf My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                    SalePriceTextBox.Text = AppUtilities.FormatAmount(Val(PPrice))
                    hsnCode = BillingData.GetProductTaxRatesByName(ProductName)(2)
                Else
                    ' Same rate override and tax removal as in LoadProductById2; at rate 5 a
                    ' stored price of 525 is shown as 525 / 1.05 = 500.00.
                    Dim prodGSTPerc As String = BillingData.GetProductTaxRatesByName(ProductName)(2)
                    If prodType = "Product" Then
                        If gstClass = "Apparel" Then
                            If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty Then
                                If CDec(Val(PPrice)) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                    prodGSTPerc = My.Forms.DashboardForm.ApparelTaxRate
                                End If
                            End If
                        ElseIf gstClass = "Footwear" Then
                            If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty Then
                                If CDec(Val(PPrice)) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                    prodGSTPerc = My.Forms.DashboardForm.FootwearTaxRate
                                End If
                            End If
                        End If
                    End If
                    hsnCode = prodGSTPerc
                    If prodGSTPerc <> "" Then
                        Dim calcPrice As Decimal = CDec(prodGSTPerc) / 100
                        calcPrice += 1
                        calcPrice = CDec(Val(PPrice)) / calcPrice
                        SalePriceTextBox.Text = AppUtilities.FormatAmount(Format(calcPrice, "0.00"))
                    Else
                        SalePriceTextBox.Text = AppUtilities.FormatAmount(Val(PPrice))
                    End If
                End If
            Else
                If ClientTypeBox.SelectedItem.ToString = "GST" Then
                    hsnCode = BillingData.GetProductTaxRatesByName(ProductName)(2)
                End If
            End If
            ' The minimum price mirrors the sale price handling; at rate 12 a minimum of 560
            ' becomes 560 / 1.12 = 500.00.
            If PMinSalePrice <> String.Empty Then
                If ClientTypeBox.SelectedItem.ToString = "Non GST" OrElse ClientTypeBox.SelectedItem.ToString = "Bill of Supply" Then
                    PMinSalePrice = AppUtilities.FormatAmount(Val(PMinSalePrice))
                ElseIf My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                    PMinSalePrice = AppUtilities.FormatAmount(Val(PMinSalePrice))
                Else
                    Dim prodGSTPerc As String = BillingData.GetProductTaxRatesByName(ProductName)(2)
                    If prodType = "Product" Then
                        If gstClass = "Apparel" Then
                            If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty Then
                                If CDec(Val(PMinSalePrice)) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                    prodGSTPerc = My.Forms.DashboardForm.ApparelTaxRate
                                End If
                            End If
                        ElseIf gstClass = "Footwear" Then
                            If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty Then
                                If CDec(Val(PMinSalePrice)) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                    prodGSTPerc = My.Forms.DashboardForm.FootwearTaxRate
                                End If
                            End If
                        End If
                    End If
                    If prodGSTPerc <> "" Then
                        Dim calcPrice As Decimal = CDec(prodGSTPerc) / 100
                        calcPrice += 1
                        calcPrice = CDec(Val(PMinSalePrice)) / calcPrice
                        PMinSalePrice = AppUtilities.FormatAmount(Format(calcPrice, "0.00"))
                    Else
                        PMinSalePrice = AppUtilities.FormatAmount(Val(PMinSalePrice))
                    End If
                End If
            End If
            If prodSelDtR.Item("SaleDiscount") IsNot DBNull.Value Then
                ProductDiscountTextBox.Text = AppUtilities.FormatAmount(prodSelDtR.Item("SaleDiscount"))
            Else
                ProductDiscountTextBox.Text = ""
            End If
            If prodSelDtR.Item("Description") IsNot DBNull.Value Then
                ProductDescriptionTextBox.Text = prodSelDtR.Item("Description").ToString
            Else
                ProductDescriptionTextBox.Text = ""
            End If
            ' A blank quantity defaults to 1 and fires RecalculateNetAmount as it changes.
            If Trim(QuantityTextBox.Text) = "" Then
                QuantityTextBox.Text = "1"
            End If
            Dim PTotalPrice As Decimal = 0.0
            If Val(QuantityTextBox.Text) <= 0.0 Then
                TotalPriceTextBox.Text = AppUtilities.FormatAmount(PTotalPrice)
            Else
                PTotalPrice = Val(QuantityTextBox.Text) * Val(SalePriceTextBox.Text)
                Dim PDiscount As Decimal = 0.0
                If Val(ProductDiscountTextBox.Text) > 0.0 Then
                    PDiscount = PTotalPrice * Val(ProductDiscountTextBox.Text) / 100
                End If
                PTotalPrice -= PDiscount
                TotalPriceTextBox.Text = AppUtilities.FormatAmount(Decimal.Round(PTotalPrice, 2))
                TotalPriceTextBox.Text = AppUtilities.FormatAmount(PTotalPrice)
            End If
            ' CessBox keeps its earlier text unless cess is enabled, the line is GST and CessRate
            ' is present.
            If My.Forms.DashboardForm.GstCessEnabled = True AndAlso ClientTypeBox.SelectedItem.ToString = "GST" Then
                If prodSelDtR.Item("CessRate") IsNot DBNull.Value Then
                    CessBox.Text = Val(prodSelDtR.Item("CessRate"))
                End If
            End If
            If ClientTypeBox.SelectedItem.ToString = "GST" Then
                ItemTaxBox.Text = AppUtilities.FormatAmount(Val(hsnCode))
            End If
            ' MRP shown as a whole number when it has no fractional part, as in LoadProductById2.
            If prodMRP <> String.Empty Then
                If Val(prodMRP) = CInt(prodMRP) Then
                    MrpTextBox.Text = CInt(prodMRP)
                Else
                    MrpTextBox.Text = prodMRP
                End If
            Else
                MrpTextBox.Text = prodMRP
            End If
            _minSalePrice = PMinSalePrice
            ' Passes the row's Id and the base unit, since the default sales unit is set only
            ' after the Try.
            LoadItemDetails(prodSelDtR.Item("Id").ToString, "PRODUCT MASTER", String.Empty, prodMRP, PMinSalePrice, Trim(UomBox.Text), "1")
        Else
            ' No active product has this name, so the line is cleared the same way as for an
            ' unknown Id.
            ItemTaxBox.Text = ""
            RemoveHandler UomBox.SelectedIndexChanged, AddressOf UomBox_SelectedIndexChanged
            UomBox.Text = ""
            _firstUnitPricesSaved = False
            AddHandler UomBox.SelectedIndexChanged, AddressOf UomBox_SelectedIndexChanged
            MrpTextBox.Text = ""
            QuantityTextBox.Text = ""
            SalePriceTextBox.Text = ""
            ProductDiscountTextBox.Text = ""
            ProductDescriptionTextBox.Text = ""
            CessBox.Text = ""
            PriceInfoLabel.Visible = False
        End If
        Finally
            ' Closes the reader, then the connection, on every exit from the Try.
            If prodSelDtR IsNot Nothing Then prodSelDtR.Close()
            _connection.Close()
        End Try
        ' The default sales unit is applied after the connection closes, with UomBox_SelectedIndexChanged
        ' attached again.
        If Defaults.ShowLogo = True And prodUoM <> String.Empty Then
            UomBox.Text = prodUoM
        End If
    End Sub

    ''' <summary>
    ''' Recomputes the line total whenever the quantity changes; a blank, non-numeric or
    ''' non-positive quantity shows 0. Val reads the leading number, so "3 pcs" counts as 3.
    ''' </summary>
    Private Sub RecalculateNetAmount(sender As Object, e As EventArgs) Handles QuantityTextBox.TextChanged
        Dim PTotalPrice As Decimal = 0.0
        If Val(QuantityTextBox.Text) <= 0.0 Then
            TotalPriceTextBox.Text = AppUtilities.FormatAmount(Decimal.Round(PTotalPrice, 2))
            Return
        End If
        ' Discount is a percentage of quantity times price, and the result is rounded to 2 places
        ' before formatting.
        PTotalPrice = Val(QuantityTextBox.Text) * Val(SalePriceTextBox.Text)
        Dim PDiscount As Decimal = 0.0
        If Val(ProductDiscountTextBox.Text) > 0.0 Then
            PDiscount = PTotalPrice * Val(ProductDiscountTextBox.Text) / 100
        End If
        PTotalPrice -= PDiscount
        TotalPriceTextBox.Text = AppUtilities.FormatAmount(Decimal.Round(PTotalPrice, 2))
    End Sub

    ''' <summary>
    ''' Same calculation, run when the sale price changes, including each time the loaders write
    ''' SalePriceTextBox.
    ''' </summary>
    Private Sub RefreshNetAmount(sender As Object, e As EventArgs) Handles SalePriceTextBox.TextChanged
        Dim PTotalPrice As Decimal = 0.0
        If Val(QuantityTextBox.Text) <= 0.0 Then
            TotalPriceTextBox.Text = AppUtilities.FormatAmount(Decimal.Round(PTotalPrice, 2))
            Return
        End If
        PTotalPrice = Val(QuantityTextBox.Text) * Val(SalePriceTextBox.Text)
        Dim PDiscount As Decimal = 0.0
        If Val(ProductDiscountTextBox.Text) > 0.0 Then
            PDiscount = PTotalPrice * Val(ProductDiscountTextBox.Text) / 100
        End If
        PTotalPrice -= PDiscount
        TotalPriceTextBox.Text = AppUtilities.FormatAmount(Decimal.Round(PTotalPrice, 2))
    End Sub

    ''' <summary>
    ''' Caps the discount percentage at 100 before recalculating: typing 150 rewrites the box to
    ''' "100" and puts the caret after it. That write raises this handler again, which finds 100 not
    ''' above 100 and only recalculates; the outer call then recalculates once more.
    ''' </summary>
    Private Sub ClampDiscountAndRecalculate(sender As Object, e As EventArgs) Handles ProductDiscountTextBox.TextChanged
        If Val(ProductDiscountTextBox.Text) > 100 Then
            ProductDiscountTextBox.Text = "100"
            ProductDiscountTextBox.Select(ProductDiscountTextBox.Text.Length, 0)
        End If
        ' A discount of exactly 100 takes the whole amount off, so the total shows 0.00.
        Dim PTotalPrice As Decimal = 0.0
        If Val(QuantityTextBox.Text) <= 0.0 Then
            TotalPriceTextBox.Text = AppUtilities.FormatAmount(Decimal.Round(PTotalPrice, 2))
            Return
        End If
        PTotalPrice = Val(QuantityTextBox.Text) * Val(SalePriceTextBox.Text)
        Dim PDiscount As Decimal = 0.0
        If Val(ProductDiscountTextBox.Text) > 0.0 Then
            PDiscount = PTotalPrice * Val(ProductDiscountTextBox.Text) / 100
        End If
        PTotalPrice -= PDiscount
        TotalPriceTextBox.Text = AppUtilities.FormatAmount(Decimal.Round(PTotalPrice, 2))
    End Sub

End Class
