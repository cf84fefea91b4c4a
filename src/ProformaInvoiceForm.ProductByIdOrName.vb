' Fills the item-entry controls of the proforma invoice form from one active ProductMaster row,
' found either by id or by product name, and keeps the line total in step as the quantity, rate or
' discount is edited. Both loaders open the shared connection and pick a sale price by
' PriceCategory, which a price list may override. Unless the invoice type or a dashboard setting
' says otherwise, they turn tax-inclusive prices into pre-tax rates, then pass the MRP and minimum
' price to ShowStockInfo. Writing the unit combo box happens with ProcessQuantityChange detached.
' The three TextChanged handlers share one total formula, and the loaders also trigger them
' whenever they change the quantity or rate text.
Imports System.Data.SqlServerCe
Imports CefSharp
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPdfViewer
Imports Newtonsoft.Json

Partial Public Class ProformaInvoiceForm
    Inherits Form

    ''' <summary>
    ''' Cleared on every branch of both loaders, whenever the unit combo box text or items are
    ''' rewritten.
    ''' </summary>
    Dim IsHandleExtra As Boolean
    ''' <summary>
    ''' Minimum sale price from the last successful load, after the same tax conversion as the rate,
    ''' so for a tax-inclusive GST product it holds the pre-tax figure.
    ''' </summary>
    Dim ProductAmount As String
#Region "Sales product item fetch with id"
    ''' <summary>
    ''' The argument is matched against the Id column, not the name. The name read back from the row
    ''' drives the tax-rate and account-group lookups, and the argument itself drives the price
    ''' list, the product type and ShowStockInfo.
    ''' </summary>
    Private Sub LoadProductById(ProductName As String)
        Dim Mrp As String = String.Empty
        Dim minSalePrice As String = String.Empty
        Dim SalePriceSale As String = String.Empty
        Dim ProductTaxRate As String = String.Empty
        Dim defSalesUnit As String = String.Empty

        ' Opened before the Try, so the Finally is what closes the reader and then the connection
        ' once the row has been handled.
        sqlcon.Open()
        Dim apDReader As SqlCeDataReader = Nothing
        Try

        ' Only rows with Deleted = 0 and Status = 1 qualify, so an inactive or deleted product
        ' takes the clearing branch as if it did not exist.
        Dim apSql As String = "Select ProductName, UoM, SalePrice, SaleDiscount, Description, MinSalePrice, MRP, SalePrice2, SalePrice3, CessRate, IgstRate, SecondUnit, DefSalesUnit from ProductMaster where Id = @Id and Deleted = 0 and Status = 1"
        Dim apCmd As New SqlCeCommand(apSql, sqlcon)
        apCmd.Parameters.AddWithValue("Id", ProductName)
        apDReader = apCmd.ExecuteReader()
        ' Only the first row returned is used. With no row, every entry field is cleared instead.
        If apDReader.Read Then
            ' Detached so that clearing the items and assigning Text below cannot run
            ' ProcessQuantityChange on a half-loaded item.
            RemoveHandler UomComboBox.SelectedIndexChanged, AddressOf ProcessQuantityChange
            ' Defaults.ShowLogo decides whether the list is rebuilt with the primary and second
            ' units and the default sales unit is captured. Otherwise only the text is set and the
            ' existing items stay.
            If Defaults.ShowLogo = True Then
                ' Items cannot be edited while a DataSource is bound in WinForms, so the binding
                ' is dropped before the list is cleared and refilled.
                UomComboBox.DataSource = Nothing
                UomComboBox.Items.Clear()

                If Not apDReader.Item("UoM") Is DBNull.Value Then
                    UomComboBox.Items.Add(apDReader.Item("UoM").ToString)
                    UomComboBox.Text = apDReader.Item("UoM").ToString
                End If
                If Not apDReader.Item("SecondUnit") Is DBNull.Value Then
                    UomComboBox.Items.Add(apDReader.Item("SecondUnit").ToString)
                End If
                If Not apDReader.Item("DefSalesUnit") Is DBNull.Value Then
                    ' Kept for the very end of the method, where it is applied after the handler
                    ' is reattached and the connection is closed.
                    defSalesUnit = apDReader.Item("DefSalesUnit").ToString
                End If
                IsHandleExtra = False
            Else
                If Not apDReader.Item("UoM") Is DBNull.Value Then
                    UomComboBox.Text = apDReader.Item("UoM").ToString
                Else
                    UomComboBox.Text = ""
                End If
                IsHandleExtra = False
            End If
            ' Reattached on both paths, so each load leaves exactly one subscription, matching the
            ' single RemoveHandler above.
            AddHandler UomComboBox.SelectedIndexChanged, AddressOf ProcessQuantityChange

            ' MRP and minimum price are kept as the raw column text here. Only the minimum price
            ' is reformatted later, and the MRP reaches ShowStockInfo unconverted.
            If Not apDReader.Item("MRP") Is DBNull.Value Then
                Mrp = apDReader.Item("MRP").ToString
            End If
            If Not apDReader.Item("MinSalePrice") Is DBNull.Value Then
                minSalePrice = apDReader.Item("MinSalePrice").ToString
            End If

            ' Categories 0, 1 and 2 map to SalePrice, SalePrice2 and SalePrice3. Any other value
            ' falls back to SalePrice, and a null column leaves the price empty.
            Select Case PriceCategory
                Case 0
                    If Not apDReader.Item("SalePrice") Is DBNull.Value Then
                        SalePriceSale = AppUtilities.FormatAmount(apDReader.Item("SalePrice"))
                    End If
                Case 1
                    If Not apDReader.Item("SalePrice2") Is DBNull.Value Then
                        SalePriceSale = AppUtilities.FormatAmount(apDReader.Item("SalePrice2"))
                    End If
                Case 2
                    If Not apDReader.Item("SalePrice3") Is DBNull.Value Then
                        SalePriceSale = AppUtilities.FormatAmount(apDReader.Item("SalePrice3"))
                    End If
                Case Else
                    If Not apDReader.Item("SalePrice") Is DBNull.Value Then
                        SalePriceSale = AppUtilities.FormatAmount(apDReader.Item("SalePrice"))
                    End If
            End Select

            ' When the dashboard enables price lists, a list entry replaces the master values, but
            ' only if its index 2 entry is non-empty.
            If My.Forms.DashboardForm.UseProductPriceList = True Then
                Dim resultSet As String() = BillingData.GetProductPrices(ProductName)

                ' Index 0 is MRP, 1 the minimum price and 2 to 4 the three category prices. An
                ' empty MRP or minimum in the list clears the master value rather than keeping it.
                If Not resultSet(2) = String.Empty Then
                    If Not resultSet(0) = String.Empty Then
                        Mrp = resultSet(0)
                    Else
                        Mrp = String.Empty
                    End If

                    If Not resultSet(1) = String.Empty Then
                        minSalePrice = resultSet(1)
                    Else
                        minSalePrice = String.Empty
                    End If

                    Select Case PriceCategory
                        Case 0
                            SalePriceSale = resultSet(2)
                        Case 1
                            SalePriceSale = resultSet(3)
                        Case 2
                            SalePriceSale = resultSet(4)
                        Case Else
                            SalePriceSale = resultSet(2)
                    End Select
                End If
            End If

            ' Two lookups feed the threshold rule below: the product type by id, and the account
            ' group by product name.
            Dim ProductCategoryType As String = BillingData.GetProductType(ProductName)
            Dim AccountGroup As String = BillingData.GetProductTypeByName(apDReader.Item("ProductName").ToString)
            ' There are three paths. For Non GST and Bill of Supply the price is shown as is with
            ' no tax rate. When prices exclude tax it is shown as is and the rate is fetched.
            ' Otherwise the price is treated as tax-inclusive and divided down.
            If Not SalePriceSale = String.Empty Then
                If TypeComboBox.SelectedItem.ToString = "Non GST" OrElse TypeComboBox.SelectedItem.ToString = "Bill of Supply" Then
                    SalePriceTextBox.Text = AppUtilities.FormatAmount(Val(SalePriceSale))
                ElseIf My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                    SalePriceTextBox.Text = AppUtilities.FormatAmount(Val(SalePriceSale))
                    ' Element 2 of the returned array is the rate used as the item's tax rate
                    ' throughout this method.
                    ProductTaxRate = BillingData.GetProductTaxRatesByName(apDReader.Item("ProductName").ToString)(2)
                Else
                    ' Starts from the product's own rate, which the apparel or footwear rule below
                    ' may replace.
                    Dim TaxRateIs As String = BillingData.GetProductTaxRatesByName(apDReader.Item("ProductName").ToString)(2)
                    ' Applies only to the "Product" account group. For Apparel or Footwear with a
                    ' configured limit, a tax-inclusive price at or below the limit takes the
                    ' dashboard's category rate. For example, with a limit of 1000, a price of 800
                    ' uses ApparelTaxRate and 1200 keeps the product rate. An empty limit disables
                    ' the rule.
                    If AccountGroup = "Product" Then
                        If ProductCategoryType = "Apparel" Then
                            If Not My.Forms.DashboardForm.ApparelPriceLimit = String.Empty Then
                                If CDec(Val(SalePriceSale)) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                    TaxRateIs = My.Forms.DashboardForm.ApparelTaxRate
                                End If
                            End If
                        ElseIf ProductCategoryType = "Footwear" Then
                            If Not My.Forms.DashboardForm.FootwearPriceLimit = String.Empty Then
                                If CDec(Val(SalePriceSale)) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                    TaxRateIs = My.Forms.DashboardForm.FootwearTaxRate
                                End If
                            End If
                        End If
                    End If
                    ' The rate actually used for the division is what the tax combo box shows
                    ' later, so both stay consistent.
                    ProductTaxRate = TaxRateIs
                    If Not TaxRateIs = "" Then
                        ' Removes tax from an inclusive price by dividing by 1 plus rate/100. For
                        ' example, rate 12 and price 1120 give a divisor of 1.12 and a rate of
                        ' 1000.00.
                        Dim DivideValue As Decimal = CDec(TaxRateIs) / 100
                        DivideValue = DivideValue + 1
                        DivideValue = CDec(Val(SalePriceSale)) / DivideValue
                        ' Format with "0.00" rounds to two places before FormatAmount, so the
                        ' displayed rate is already rounded.
                        SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(Format(DivideValue, "0.00")))
                    Else
                        SalePriceTextBox.Text = AppUtilities.FormatAmount(Val(SalePriceSale))
                    End If
                End If
            Else
                ' With no sale price, a GST invoice still gets the product's tax rate so the tax
                ' combo box is filled. Other types leave it empty.
                If TypeComboBox.SelectedItem.ToString = "GST" Then
                    ProductTaxRate = BillingData.GetProductTaxRatesByName(apDReader.Item("ProductName").ToString)(2)
                End If
            End If

            ' The minimum price goes through the same conversion but checks its own threshold
            ' against its own value. A minimum under the limit and a sale price over it can
            ' therefore be divided by different rates. ProductTaxRate is not changed here.
            If Not minSalePrice = String.Empty Then
                If TypeComboBox.SelectedItem.ToString = "Non GST" OrElse TypeComboBox.SelectedItem.ToString = "Bill of Supply" Then
                    minSalePrice = AppUtilities.FormatAmount(Val(minSalePrice))
                ElseIf My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                    minSalePrice = AppUtilities.FormatAmount(Val(minSalePrice))
                Else
                    Dim TaxRateIs As String = BillingData.GetProductTaxRatesByName(apDReader.Item("ProductName").ToString)(2)
                    If AccountGroup = "Product" Then
                        If ProductCategoryType = "Apparel" Then
                            If Not My.Forms.DashboardForm.ApparelPriceLimit = String.Empty Then
                                If CDec(Val(minSalePrice)) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                    TaxRateIs = My.Forms.DashboardForm.ApparelTaxRate
                                End If
                            End If
                        ElseIf ProductCategoryType = "Footwear" Then
                            If Not My.Forms.DashboardForm.FootwearPriceLimit = String.Empty Then
                                If CDec(Val(minSalePrice)) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                    TaxRateIs = My.Forms.DashboardForm.FootwearTaxRate
                                End If
                            End If
                        End If
                    End If
                    If Not TaxRateIs = "" Then
                        Dim DivideValue As Decimal = CDec(TaxRateIs) / 100
                        DivideValue = DivideValue + 1
                        DivideValue = CDec(Val(minSalePrice)) / DivideValue
                        minSalePrice = AppUtilities.FormatAmount(CDec(Format(DivideValue, "0.00")))
                    Else
                        minSalePrice = AppUtilities.FormatAmount(Val(minSalePrice))
                    End If
                End If
            End If

            ' SaleDiscount is used as a percentage in the total below. Null clears the field,
            ' which the discount handler then reads as 0.
            If Not apDReader.Item("SaleDiscount") Is DBNull.Value Then
                ProductDiscountTextBox.Text = AppUtilities.FormatAmount(apDReader.Item("SaleDiscount"))
            Else
                ProductDiscountTextBox.Text = ""
            End If
            If Not apDReader.Item("Description") Is DBNull.Value Then
                ProductDescriptionTextBox.Text = apDReader.Item("Description").ToString
            Else
                ProductDescriptionTextBox.Text = ""
            End If
            ' Quantity defaults to 1 only when blank, so a quantity typed before the product was
            ' chosen is kept.
            If Trim(QuantityTextBox.Text) = "" Then
                QuantityTextBox.Text = "1"
            End If

            ' Total is quantity × rate less the discount percent. For example, quantity 2, rate
            ' 250 and discount 10 give 500 − 50 = 450. A quantity of zero or less yields 0.
            Dim apAmdTot As Decimal = 0
            If Val(QuantityTextBox.Text) <= 0 Then
                TotalPriceTextBox.Text = AppUtilities.FormatAmount(apAmdTot)
            Else
                apAmdTot = Val(QuantityTextBox.Text) * Val(SalePriceTextBox.Text)
                Dim apAmtspRate As Decimal = 0
                If Val(ProductDiscountTextBox.Text) > 0 Then
                    apAmtspRate = CDec(apAmdTot * Val(ProductDiscountTextBox.Text) / 100)
                End If
                apAmdTot = apAmdTot - apAmtspRate
                TotalPriceTextBox.Text = AppUtilities.FormatAmount(Math.Round(apAmdTot, 2))
                ' This assignment replaces the rounded text from the line above, so the displayed
                ' total is the unrounded amount as FormatAmount renders it.
                TotalPriceTextBox.Text = AppUtilities.FormatAmount(apAmdTot)
            End If

            ' Cess is filled only when the dashboard enables it and the invoice is GST. Otherwise
            ' the combo box keeps whatever it held.
            If My.Forms.DashboardForm.GstCessEnabled = True AndAlso TypeComboBox.SelectedItem.ToString = "GST" Then
                If Not apDReader.Item("CessRate") Is DBNull.Value Then
                    CessComboBox.Text = Val(apDReader.Item("CessRate"))
                End If
            End If

            ' The tax combo box is written only for GST invoices, from whichever rate the branches
            ' above settled on. An empty rate shows as the formatted 0.
            If TypeComboBox.SelectedItem.ToString = "GST" Then
                ItemTaxComboBox.Text = AppUtilities.FormatAmount(Val(ProductTaxRate))
            End If

            ' Whole-number MRPs lose their decimals: "150.00" equals CInt 150 and shows as 150.
            ' "149.5" differs from its rounded 150, so the original text is kept.
            If Not Mrp = String.Empty Then
                If Val(Mrp) = CInt(Mrp) Then
                    MrpTextBox.Text = CInt(Mrp)
                Else
                    MrpTextBox.Text = Mrp
                End If
            Else
                MrpTextBox.Text = Mrp
            End If

            ' Stores the converted minimum price, not the sale price.
            ProductAmount = minSalePrice

            ' Passes the product id, the "PRODUCT MASTER" source, an empty third argument, the raw
            ' MRP, the converted minimum price, the trimmed unit and "1".
            ShowStockInfo(ProductName, "PRODUCT MASTER", String.Empty, Mrp, minSalePrice, Trim(UomComboBox.Text), "1")

        Else
            ' No active row matches, so the item fields are reset. The unit is again cleared with
            ' ProcessQuantityChange detached.
            ItemTaxComboBox.Text = ""

            RemoveHandler UomComboBox.SelectedIndexChanged, AddressOf ProcessQuantityChange
            UomComboBox.Text = ""
            IsHandleExtra = False
            AddHandler UomComboBox.SelectedIndexChanged, AddressOf ProcessQuantityChange

            MrpTextBox.Text = ""
            ' Emptying quantity and rate raises their TextChanged handlers when the text actually
            ' changes. They set the total to the formatted 0, because Val("") is 0.
            QuantityTextBox.Text = ""
            SalePriceTextBox.Text = ""
            ProductDiscountTextBox.Text = ""
            ProductDescriptionTextBox.Text = ""
            CessComboBox.Text = ""
            PriceInfoLabel.Visible = False
        End If
        Finally
        ' Runs even when a lookup or conversion above throws, so the reader and the shared
        ' connection are released on every exit from the Try.
        If apDReader IsNot Nothing Then apDReader.Close()


        sqlcon.Close()
        End Try

        ' Applied last with the handler attached. Only the ShowLogo path ever fills defSalesUnit,
        ' and it stays empty after a failed lookup, so this step does nothing then.
        If Defaults.ShowLogo = True And defSalesUnit <> String.Empty Then
            UomComboBox.Text = defSalesUnit
        End If
    End Sub
#End Region

#Region "Sales product item fetch with name"
    ''' <summary>
    ''' Mirrors LoadProductById but matches on ProductName. It reads the row's Id for the price
    ''' list, the product type and ShowStockInfo, and uses the given name for the tax-rate and
    ''' account-group lookups.
    ''' </summary>
    Private Sub LoadProductByName(ProductName As String)
        Dim Mrp As String = String.Empty
        Dim minSalePrice As String = String.Empty
        Dim SalePriceSale As String = String.Empty
        Dim ProductTaxRate As String = String.Empty
        Dim defSalesUnit As String = String.Empty

        sqlcon.Open()
        Dim apDReader As SqlCeDataReader = Nothing
        Try

        ' Selects Id instead of ProductName, because the name is already known and the id is
        ' needed for the id-based lookups.
        Dim apSql As String = "Select Id, UoM, SalePrice, SaleDiscount, Description, MinSalePrice, MRP, SalePrice2, SalePrice3, CessRate, IgstRate, SecondUnit, DefSalesUnit from ProductMaster where ProductName = @ProductName and Deleted = 0 and Status = 1"
        Dim apCmd As New SqlCeCommand(apSql, sqlcon)
        apCmd.Parameters.AddWithValue("ProductName", ProductName)
        apDReader = apCmd.ExecuteReader()
        ' If several active rows share the name, whichever the reader returns first supplies every
        ' value.
        If apDReader.Read Then
            RemoveHandler UomComboBox.SelectedIndexChanged, AddressOf ProcessQuantityChange
            ' Same unit handling as the id loader: the list is rebuilt only under
            ' Defaults.ShowLogo, and the default sales unit is applied after the connection
            ' closes.
            If Defaults.ShowLogo = True Then
                UomComboBox.DataSource = Nothing
                UomComboBox.Items.Clear()

                If Not apDReader.Item("UoM") Is DBNull.Value Then
                    UomComboBox.Items.Add(apDReader.Item("UoM").ToString)
                    UomComboBox.Text = apDReader.Item("UoM").ToString
                End If
                If Not apDReader.Item("SecondUnit") Is DBNull.Value Then
                    UomComboBox.Items.Add(apDReader.Item("SecondUnit").ToString)
                End If
                If Not apDReader.Item("DefSalesUnit") Is DBNull.Value Then
                    defSalesUnit = apDReader.Item("DefSalesUnit").ToString
                End If
                IsHandleExtra = False
            Else
                If Not apDReader.Item("UoM") Is DBNull.Value Then
                    UomComboBox.Text = apDReader.Item("UoM").ToString
                Else
                    UomComboBox.Text = ""
                End If
                IsHandleExtra = False
            End If
            AddHandler UomComboBox.SelectedIndexChanged, AddressOf ProcessQuantityChange

            If Not apDReader.Item("MRP") Is DBNull.Value Then
                Mrp = apDReader.Item("MRP").ToString
            End If
            If Not apDReader.Item("MinSalePrice") Is DBNull.Value Then
                minSalePrice = apDReader.Item("MinSalePrice").ToString
            End If

            ' Same category-to-column mapping as the id loader, with SalePrice as the fallback.
            Select Case PriceCategory
                Case 0
                    If Not apDReader.Item("SalePrice") Is DBNull.Value Then
                        SalePriceSale = AppUtilities.FormatAmount(apDReader.Item("SalePrice"))
                    End If
                Case 1
                    If Not apDReader.Item("SalePrice2") Is DBNull.Value Then
                        SalePriceSale = AppUtilities.FormatAmount(apDReader.Item("SalePrice2"))
                    End If
                Case 2
                    If Not apDReader.Item("SalePrice3") Is DBNull.Value Then
                        SalePriceSale = AppUtilities.FormatAmount(apDReader.Item("SalePrice3"))
                    End If
                Case Else
                    If Not apDReader.Item("SalePrice") Is DBNull.Value Then
                        SalePriceSale = AppUtilities.FormatAmount(apDReader.Item("SalePrice"))
                    End If
            End Select

            If My.Forms.DashboardForm.UseProductPriceList = True Then
                ' The price list is keyed by the row's Id, read before the reader is closed.
                Dim resultSet As String() = BillingData.GetProductPrices(apDReader.Item("Id").ToString)

                If Not resultSet(2) = String.Empty Then
                    If Not resultSet(0) = String.Empty Then
                        Mrp = resultSet(0)
                    Else
                        Mrp = String.Empty
                    End If

                    If Not resultSet(1) = String.Empty Then
                        minSalePrice = resultSet(1)
                    Else
                        minSalePrice = String.Empty
                    End If
                    Select Case PriceCategory
                        Case 0
                            SalePriceSale = resultSet(2)
                        Case 1
                            SalePriceSale = resultSet(3)
                        Case 2
                            SalePriceSale = resultSet(4)
                        Case Else
                            SalePriceSale = resultSet(2)
                    End Select
                End If
            End If

            ' Product type comes from the id, and account group and tax rate from the name. Both
            ' must resolve to the same product for the threshold rule to apply.
            Dim ProductCategoryType As String = BillingData.GetProductType(apDReader.Item("Id").ToString)
            Dim AccountGroup As String = BillingData.GetProductTypeByName(ProductName)
            If Not SalePriceSale = String.Empty Then
                If TypeComboBox.SelectedItem.ToString = "Non GST" OrElse TypeComboBox.SelectedItem.ToString = "Bill of Supply" Then
                    SalePriceTextBox.Text = AppUtilities.FormatAmount(Val(SalePriceSale))
                ElseIf My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                    SalePriceTextBox.Text = AppUtilities.FormatAmount(Val(SalePriceSale))
                    ProductTaxRate = BillingData.GetProductTaxRatesByName(ProductName)(2)
                Else
                    ' The product's own rate is the starting point, replaced only by the apparel
                    ' or footwear rule below.
                    Dim TaxRateIs As String = BillingData.GetProductTaxRatesByName(ProductName)(2)
                    If AccountGroup = "Product" Then
                        If ProductCategoryType = "Apparel" Then
                            If Not My.Forms.DashboardForm.ApparelPriceLimit = String.Empty Then
                                If CDec(Val(SalePriceSale)) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                    TaxRateIs = My.Forms.DashboardForm.ApparelTaxRate
                                End If
                            End If
                        ElseIf ProductCategoryType = "Footwear" Then
                            If Not My.Forms.DashboardForm.FootwearPriceLimit = String.Empty Then
                                If CDec(Val(SalePriceSale)) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                    TaxRateIs = My.Forms.DashboardForm.FootwearTaxRate
                                End If
                            End If
                        End If
                    End If
                    ProductTaxRate = TaxRateIs
                    ' Same tax-removal step. For example, rate 5 and price 525 give 525 / 1.05 =
                    ' 500.00.
                    If Not TaxRateIs = "" Then
                        Dim DivideValue As Decimal = CDec(TaxRateIs) / 100
                        DivideValue = DivideValue + 1
                        DivideValue = CDec(Val(SalePriceSale)) / DivideValue
                        SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(Format(DivideValue, "0.00")))
                    Else
                        SalePriceTextBox.Text = AppUtilities.FormatAmount(Val(SalePriceSale))
                    End If
                End If
            Else
                If TypeComboBox.SelectedItem.ToString = "GST" Then
                    ProductTaxRate = BillingData.GetProductTaxRatesByName(ProductName)(2)
                End If
            End If

            ' The minimum price is converted independently, with its own threshold check, and is
            ' not written to ProductTaxRate.
            If Not minSalePrice = String.Empty Then
                If TypeComboBox.SelectedItem.ToString = "Non GST" OrElse TypeComboBox.SelectedItem.ToString = "Bill of Supply" Then
                    minSalePrice = AppUtilities.FormatAmount(Val(minSalePrice))
                ElseIf My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                    minSalePrice = AppUtilities.FormatAmount(Val(minSalePrice))
                Else
                    Dim TaxRateIs As String = BillingData.GetProductTaxRatesByName(ProductName)(2)
                    If AccountGroup = "Product" Then
                        If ProductCategoryType = "Apparel" Then
                            If Not My.Forms.DashboardForm.ApparelPriceLimit = String.Empty Then
                                If CDec(Val(minSalePrice)) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                    TaxRateIs = My.Forms.DashboardForm.ApparelTaxRate
                                End If
                            End If
                        ElseIf ProductCategoryType = "Footwear" Then
                            If Not My.Forms.DashboardForm.FootwearPriceLimit = String.Empty Then
                                If CDec(Val(minSalePrice)) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                    TaxRateIs = My.Forms.DashboardForm.FootwearTaxRate
                                End If
                            End If
                        End If
                    End If
                    If Not TaxRateIs = "" Then
                        Dim DivideValue As Decimal = CDec(TaxRateIs) / 100
                        DivideValue = DivideValue + 1
                        DivideValue = CDec(Val(minSalePrice)) / DivideValue
                        minSalePrice = AppUtilities.FormatAmount(CDec(Format(DivideValue, "0.00")))
                    Else
                        minSalePrice = AppUtilities.FormatAmount(Val(minSalePrice))
                    End If
                End If
            End If

            If Not apDReader.Item("SaleDiscount") Is DBNull.Value Then
                ProductDiscountTextBox.Text = AppUtilities.FormatAmount(apDReader.Item("SaleDiscount"))
            Else
                ProductDiscountTextBox.Text = ""
            End If
            If Not apDReader.Item("Description") Is DBNull.Value Then
                ProductDescriptionTextBox.Text = apDReader.Item("Description").ToString
            Else
                ProductDescriptionTextBox.Text = ""
            End If
            If Trim(QuantityTextBox.Text) = "" Then
                QuantityTextBox.Text = "1"
            End If

            ' Same total formula as the id loader. The unrounded result again replaces the rounded
            ' one on the next two lines.
            Dim apAmdTot As Decimal = 0
            If Val(QuantityTextBox.Text) <= 0 Then
                TotalPriceTextBox.Text = AppUtilities.FormatAmount(apAmdTot)
            Else
                apAmdTot = Val(QuantityTextBox.Text) * Val(SalePriceTextBox.Text)
                Dim apAmtspRate As Decimal = 0
                If Val(ProductDiscountTextBox.Text) > 0 Then
                    apAmtspRate = CDec(apAmdTot * Val(ProductDiscountTextBox.Text) / 100)
                End If
                apAmdTot = apAmdTot - apAmtspRate
                TotalPriceTextBox.Text = AppUtilities.FormatAmount(Math.Round(apAmdTot, 2))
                TotalPriceTextBox.Text = AppUtilities.FormatAmount(apAmdTot)
            End If

            If My.Forms.DashboardForm.GstCessEnabled = True AndAlso TypeComboBox.SelectedItem.ToString = "GST" Then
                If Not apDReader.Item("CessRate") Is DBNull.Value Then
                    CessComboBox.Text = Val(apDReader.Item("CessRate"))
                End If
            End If

            If TypeComboBox.SelectedItem.ToString = "GST" Then
                ItemTaxComboBox.Text = AppUtilities.FormatAmount(Val(ProductTaxRate))
            End If

            If Not Mrp = String.Empty Then
                ' Whole-number MRPs are shown without decimals, as in the id loader.
                If Val(Mrp) = CInt(Mrp) Then
                    MrpTextBox.Text = CInt(Mrp)
                Else
                    MrpTextBox.Text = Mrp
                End If
            Else
                MrpTextBox.Text = Mrp
            End If

            ProductAmount = minSalePrice

            ' The id read from the row, not the name, is what identifies the product to
            ' ShowStockInfo.
            ShowStockInfo(apDReader.Item("Id").ToString, "PRODUCT MASTER", String.Empty, Mrp, minSalePrice, Trim(UomComboBox.Text), "1")
        Else
            ' No active product with this name exists, so the fields are reset exactly as in the
            ' id loader.
            ItemTaxComboBox.Text = ""

            RemoveHandler UomComboBox.SelectedIndexChanged, AddressOf ProcessQuantityChange
            UomComboBox.Text = ""
            IsHandleExtra = False
            AddHandler UomComboBox.SelectedIndexChanged, AddressOf ProcessQuantityChange

            MrpTextBox.Text = ""
            QuantityTextBox.Text = ""
            SalePriceTextBox.Text = ""
            ProductDiscountTextBox.Text = ""
            ProductDescriptionTextBox.Text = ""
            CessComboBox.Text = ""
            PriceInfoLabel.Visible = False
        End If
        Finally
        ' Closes the reader and then the shared connection, whether the load succeeded or threw.
        If apDReader IsNot Nothing Then apDReader.Close()

        sqlcon.Close()
        End Try

        ' Default sales unit applied after cleanup. It is empty unless the ShowLogo path found
        ' one.
        If Defaults.ShowLogo = True And defSalesUnit <> String.Empty Then
            UomComboBox.Text = defSalesUnit
        End If
    End Sub
#End Region

#Region "Calculation Sale Items"
    ''' <summary>
    ''' Recomputes the total on every change to the quantity text, including changes made by the
    ''' loaders.
    ''' </summary>
    Private Sub UpdateAmountFromQuantity(sender As Object, e As EventArgs) Handles QuantityTextBox.TextChanged
        Dim apAmdTot As Decimal = 0
        ' Val reads the leading numeric part of the text, so "" gives 0 and "3kg" gives 3. Zero or
        ' negative quantities produce a total of 0.00.
        If Val(QuantityTextBox.Text) <= 0 Then
            TotalPriceTextBox.Text = AppUtilities.FormatAmount(Math.Round(apAmdTot, 2))
        Else
            apAmdTot = Val(QuantityTextBox.Text) * Val(SalePriceTextBox.Text)
            Dim apAmtspRate As Decimal = 0
            If Val(ProductDiscountTextBox.Text) > 0 Then
                apAmtspRate = CDec(apAmdTot * Val(ProductDiscountTextBox.Text) / 100)
            End If
            apAmdTot = apAmdTot - apAmtspRate
            ' Decimal Math.Round uses banker's rounding, so a midpoint such as 10.125 becomes
            ' 10.12.
            TotalPriceTextBox.Text = AppUtilities.FormatAmount(Math.Round(apAmdTot, 2))
        End If
    End Sub

    ''' <summary>
    ''' Same formula as the quantity handler, run when the rate changes. The loaders trigger it each
    ''' time they write the rate.
    ''' </summary>
    Private Sub UpdateAmountFromRate(sender As Object, e As EventArgs) Handles SalePriceTextBox.TextChanged
        Dim apAmdTot As Decimal = 0
        If Val(QuantityTextBox.Text) <= 0 Then
            TotalPriceTextBox.Text = AppUtilities.FormatAmount(Math.Round(apAmdTot, 2))
        Else
            apAmdTot = Val(QuantityTextBox.Text) * Val(SalePriceTextBox.Text)
            Dim apAmtspRate As Decimal = 0
            If Val(ProductDiscountTextBox.Text) > 0 Then
                apAmtspRate = CDec(apAmdTot * Val(ProductDiscountTextBox.Text) / 100)
            End If
            apAmdTot = apAmdTot - apAmtspRate
            TotalPriceTextBox.Text = AppUtilities.FormatAmount(Math.Round(apAmdTot, 2))
        End If
    End Sub

    ''' <summary>
    ''' Keeps the discount at no more than 100 percent and then recomputes the total with the same
    ''' formula.
    ''' </summary>
    Private Sub UpdateDiscountAndAmount(sender As Object, e As EventArgs) Handles ProductDiscountTextBox.TextChanged
        ' Replacing the text raises this handler again. The second pass sees exactly 100, skips
        ' the clamp and computes a total of 0.
        If Val(ProductDiscountTextBox.Text) > 100 Then
            ProductDiscountTextBox.Text = "100"
            ' Moves the caret to the end so typing continues after the clamped value instead of at
            ' the start.
            ProductDiscountTextBox.Select(ProductDiscountTextBox.Text.Length, 0)
        End If
        Dim apAmdTot As Decimal = 0
        If Val(QuantityTextBox.Text) <= 0 Then
            TotalPriceTextBox.Text = AppUtilities.FormatAmount(Math.Round(apAmdTot, 2))
        Else
            ' For example, quantity 3, rate 99.99 and discount 5 give 299.97 − 14.9985 = 284.9715,
            ' shown as 284.97.
            apAmdTot = Val(QuantityTextBox.Text) * Val(SalePriceTextBox.Text)
            Dim apAmtspRate As Decimal = 0
            If Val(ProductDiscountTextBox.Text) > 0 Then
                apAmtspRate = CDec(apAmdTot * Val(ProductDiscountTextBox.Text) / 100)
            End If
            apAmdTot = apAmdTot - apAmtspRate
            TotalPriceTextBox.Text = AppUtilities.FormatAmount(Math.Round(apAmdTot, 2))
        End If
    End Sub

#End Region

End Class
