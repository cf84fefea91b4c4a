' Fills the invoice line-entry controls from one stock serial record, chosen by its id. The serial
' row supplies the product id, serial number and prices. When that row has no sale price for the
' active tier, a product price list may supply one. The product master row whose Status is 1 then
' supplies the name, unit, discount, description and serial tracking, and any prices still
' missing. On GST invoices where the dashboard says sale prices include tax, prices are made
' tax-exclusive using the product's rate, or an apparel or footwear rate for prices under a set
' limit. Search and unit handlers are detached while controls are written. The method ends by
' either auto-adding the line or showing product info.
Imports System.Data.SqlServerCe

Partial Public Class InvoiceForm2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Does nothing for an empty id. Prices are carried as strings throughout. An empty string
    ''' means no value was found, and later steps test for empty rather than for zero. The item
    ''' search handler is detached before ClearProductFields, so no text change made during clearing
    ''' reaches OnItemSearchTextChanged.
    ''' </summary>
    Friend Sub LoadStockItem(ByVal itemId As String)
        If itemId <> "" Then
            ' Both flags are raised before any control is touched, and this method never lowers
            ' them on any path.
            IsLookupSuspended = True
            IsScanPending = True
            RemoveHandler ItemTextBox.TextChanged, AddressOf OnItemSearchTextChanged
            ClearProductFields()
            ' Each value starts empty and stays empty when its column is NULL or no serial row
            ' matches.
            Dim productId As String = String.Empty
            Dim minSalePrice As String = String.Empty
            Dim salePrice As String = String.Empty
            Dim mrp As String = String.Empty
            Dim serialNo As String = String.Empty
            Dim taxRate As String = String.Empty
            ' The serial row holds three sale price tiers, but only one is kept, picked by
            ' _priceCategory below.
            Dim query As String = "Select SerialNo, ProductId, MinSalePrice, SalePrice, SalePrice2, SalePrice3, MRP FROM StockSerials WHERE Id = @Id"
            ' Connection, command and reader are each disposed by Using before the product master
            ' query opens a connection of its own.
            Using homeconn As New SqlCeConnection(_connectionString)
                Using nonadmincomm As New SqlCeCommand(query, homeconn)
                    nonadmincomm.Parameters.AddWithValue("Id", itemId)
                    homeconn.Open()
                    Using MyReader As SqlCeDataReader = nonadmincomm.ExecuteReader
                        ' Only the first row is read. If no serial row matches, productId stays
                        ' empty and is still passed as the parameter of the product master query
                        ' below.
                        If MyReader.Read Then
                            If MyReader("ProductId") IsNot DBNull.Value Then
                                productId = MyReader("ProductId").ToString
                            End If
                            If MyReader("MinSalePrice") IsNot DBNull.Value Then
                                minSalePrice = MyReader("MinSalePrice").ToString
                            End If
                            ' Tier mapping is 0 to SalePrice, 1 to SalePrice2, 2 to SalePrice3,
                            ' and any other value to SalePrice. A NULL in the chosen tier leaves
                            ' salePrice empty, even when another tier holds a value.
                            Select Case _priceCategory
                                Case 0
                                    If MyReader("SalePrice") IsNot DBNull.Value Then
                                        salePrice = MyReader("SalePrice").ToString
                                    End If
                                Case 1
                                    If MyReader("SalePrice2") IsNot DBNull.Value Then
                                        salePrice = MyReader("SalePrice2").ToString
                                    End If
                                Case 2
                                    If MyReader("SalePrice3") IsNot DBNull.Value Then
                                        salePrice = MyReader("SalePrice3").ToString
                                    End If
                                Case Else
                                    If MyReader("SalePrice") IsNot DBNull.Value Then
                                        salePrice = MyReader("SalePrice").ToString
                                    End If
                            End Select
                            If MyReader("MRP") IsNot DBNull.Value Then
                                mrp = MyReader("MRP").ToString
                            End If
                            If MyReader("SerialNo") IsNot DBNull.Value Then
                                serialNo = MyReader("SerialNo").ToString
                            End If
                        End If
                    End Using
                End Using
            End Using
            ' The price list is consulted only when the serial row gave no price for the active
            ' tier and the dashboard enables product price lists.
            If salePrice = String.Empty Then
                If My.Forms.DashboardForm.UseProductPriceList = True Then
                    ' The array layout used here is: element 0 is MRP, 1 is the minimum sale
                    ' price, and 2, 3 and 4 are the three sale tiers. Element 2 gates the whole
                    ' block, so a list with an empty first tier is not used even for categories 1
                    ' and 2.
                    Dim catRates() As String = BillingData.GetProductPrices(productId)
                    If catRates(2) <> String.Empty Then
                        ' Once the gate passes, empty list entries replace the serial row's MRP
                        ' and minimum price with empty strings.
                        If catRates(0) <> String.Empty Then
                            mrp = catRates(0)
                        Else
                            mrp = String.Empty
                        End If
                        If catRates(1) <> String.Empty Then
                            minSalePrice = catRates(1)
                        Else
                            minSalePrice = String.Empty
                        End If
                        ' This uses the same tier mapping as the serial row. If category 1 or 2
                        ' finds its element empty, salePrice stays empty and the product master
                        ' prices are used below.
                        Select Case _priceCategory
                            Case 0
                                salePrice = catRates(2)
                            Case 1
                                salePrice = catRates(3)
                            Case 2
                                salePrice = catRates(4)
                            Case Else
                                salePrice = catRates(2)
                        End Select
                    End If
                End If
            End If
            ' Becomes True only after a product master row has been read and applied. The final
            ' step tests it before showing product info.
            Dim isLoaded As Boolean = False
            ' Only rows with Status = 1 match. An inactive product therefore loads no name, unit
            ' or master prices, even when its serial row exists.
            query = "Select ProductName, SalePrice, UoM, SaleDiscount, Description, SerialTracking, MinSalePrice, MRP, SalePrice2, SalePrice3, CessRate, IgstRate, SecondUnit from ProductMaster where Id = @Id and Status = 1"
            Using productConn As New SqlCeConnection(_connectionString)
                Using nonadmincomm As New SqlCeCommand(query, productConn)
                    nonadmincomm.Parameters.AddWithValue("Id", productId)
                    productConn.Open()
                    Using MyReader As SqlCeDataReader = nonadmincomm.ExecuteReader
                        If MyReader.Read Then
                            If MyReader("ProductName") IsNot DBNull.Value Then
                                ' Detaching around the assignment stops the programmatic name
                                ' change from being handled as a user search.
                                RemoveHandler ItemTextBox.TextChanged, AddressOf OnItemSearchTextChanged
                                ItemTextBox.Text = MyReader("ProductName").ToString
                                AddHandler ItemTextBox.TextChanged, AddressOf OnItemSearchTextChanged
                            End If
                            ' Unit edits made here must not run the unit-change handler. It is
                            ' reattached once the list or text has been set.
                            RemoveHandler UomComboBox.SelectedIndexChanged, AddressOf UomComboBox_SelectedIndexChanged
                            ' With Defaults.ShowLogo on, the combo is rebuilt as the base unit
                            ' followed by the second unit when one exists. Otherwise only its text
                            ' is set and the existing items are kept. DataSource is cleared first
                            ' because Items cannot be edited while a data source is bound.
                            If Defaults.ShowLogo = True Then
                                'Unit
                                UomComboBox.DataSource = Nothing
                                UomComboBox.Items.Clear()
                                If MyReader("UoM") IsNot DBNull.Value Then
                                    UomComboBox.Items.Add(MyReader("UoM").ToString)
                                    UomComboBox.Text = MyReader("UoM").ToString
                                End If
                                If MyReader("SecondUnit") IsNot DBNull.Value Then
                                    UomComboBox.Items.Add(MyReader("SecondUnit").ToString)
                                End If
                                IsUnitChanging = False
                            Else
                                If MyReader("UoM") IsNot DBNull.Value Then
                                    UomComboBox.Text = MyReader("UoM").ToString
                                Else
                                    UomComboBox.Text = ""
                                End If
                                IsUnitChanging = False
                            End If
                            AddHandler UomComboBox.SelectedIndexChanged, AddressOf UomComboBox_SelectedIndexChanged
                            ' The category is looked up by product id, but the kind is looked up
                            ' by the text now in ItemTextBox. If ProductName was NULL, that text
                            ' is whatever the box already held.
                            Dim productCategory As String = BillingData.GetProductType(productId)
                            Dim productKind As String = BillingData.GetProductTypeByName(ItemTextBox.Text)
                            ' An empty salePrice here means neither the serial row nor the price
                            ' list supplied one, so every price comes from the product master. The
                            ' Else branch instead converts the prices already found.
                            If salePrice = String.Empty Then
                                ' A master MRP replaces any earlier value. A NULL MRP keeps the
                                ' value from the earlier steps.
                                If MyReader("MRP") IsNot DBNull.Value Then
                                    mrp = MyReader("MRP").ToString
                                End If
                                If MyReader("MinSalePrice") IsNot DBNull.Value Then
                                    ' TypeComboBox must have a selected item here, or ToString
                                    ' throws. Non GST and Bill of Supply keep the stored price as
                                    ' it is, and so does a GST invoice when the dashboard marks
                                    ' sale prices as tax-exclusive.
                                    If TypeComboBox.SelectedItem.ToString = "Non GST" OrElse TypeComboBox.SelectedItem.ToString = "Bill of Supply" Then
                                        minSalePrice = AppUtilities.FormatAmount(CDec(MyReader("MinSalePrice")))
                                    Else
                                        If My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                                            minSalePrice = AppUtilities.FormatAmount(CDec(MyReader("MinSalePrice")))
                                        Else
                                            ' Element 2 of the product's tax rates is the default
                                            ' rate used to back tax out of the tax-inclusive
                                            ' price.
                                            Dim rate As String = BillingData.GetProductTaxRatesByName(MyReader("ProductName").ToString)(2)
                                            ' Apparel and footwear products switch to the
                                            ' dashboard's own rate only when a limit is configured
                                            ' and the stored price is at or under it. With a limit
                                            ' of 1000, a price of 999 uses ApparelTaxRate and 1050
                                            ' keeps the product rate. Val reads the limit, so
                                            ' non-numeric text counts as 0.
                                            If productKind = "Product" Then
                                                If productCategory = "Apparel" Then
                                                    If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty Then
                                                        If Convert.ToDouble(CDec(MyReader("MinSalePrice"))) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                                            rate = My.Forms.DashboardForm.ApparelTaxRate
                                                        End If
                                                    End If
                                                ElseIf productCategory = "Footwear" Then
                                                    If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty Then
                                                        ' Footwear follows the same rule with its own limit
                                                        ' and rate. Any other category always keeps the
                                                        ' product rate.
                                                        If Convert.ToDouble(CDec(MyReader("MinSalePrice"))) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                                            rate = My.Forms.DashboardForm.FootwearTaxRate
                                                        End If
                                                    End If
                                                End If
                                            End If
                                            ' Tax is backed out as price / (1 + rate / 100),
                                            ' rounded to two places by Format and then passed to
                                            ' FormatAmount. For example, 1180 at rate 18 gives
                                            ' 1180 / 1.18 = 1000.00. An empty rate leaves the
                                            ' price as stored.
                                            If rate <> "" Then
                                                Dim divisor As Decimal = CDec(rate) / 100
                                                divisor = divisor + 1
                                                divisor = CDec(MyReader("MinSalePrice")) / divisor
                                                minSalePrice = AppUtilities.FormatAmount(CDec(Format(divisor, "0.00")))
                                            Else
                                                minSalePrice = AppUtilities.FormatAmount(CDec(MyReader("MinSalePrice")))
                                            End If
                                        End If
                                    End If
                                End If
                                ' The sale price for the active tier is written straight into
                                ' SalePriceTextBox under the same tax rules as the minimum price.
                                ' If that tier's column is NULL, this block does not write the
                                ' text box at all.
                                Select Case _priceCategory
                                    Case 0
                                        If MyReader("SalePrice") IsNot DBNull.Value Then
                                            ' On Non GST and Bill of Supply invoices taxRate stays
                                            ' empty, so the tax combo below is not set from it.
                                            If TypeComboBox.SelectedItem.ToString = "Non GST" OrElse TypeComboBox.SelectedItem.ToString = "Bill of Supply" Then
                                                SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(MyReader("SalePrice")))
                                            Else
                                                If My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                                                    SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(MyReader("SalePrice")))
                                                    ' A tax-exclusive price is shown as stored, but the
                                                    ' product's own rate is still recorded, with no
                                                    ' apparel or footwear override.
                                                    taxRate = BillingData.GetProductTaxRatesByName(MyReader("ProductName").ToString)(2)
                                                Else
                                                    Dim rate As String = BillingData.GetProductTaxRatesByName(MyReader("ProductName").ToString)(2)
                                                    If productKind = "Product" Then
                                                        If productCategory = "Apparel" Then
                                                            If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty Then
                                                                ' The limit is tested against this tier's price, so
                                                                ' products with different tier prices can end up
                                                                ' with different rates.
                                                                If Convert.ToDouble(CDec(MyReader("SalePrice"))) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                                                    rate = My.Forms.DashboardForm.ApparelTaxRate
                                                                End If
                                                            End If
                                                        ElseIf productCategory = "Footwear" Then
                                                            If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty Then
                                                                If Convert.ToDouble(CDec(MyReader("SalePrice"))) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                                                    rate = My.Forms.DashboardForm.FootwearTaxRate
                                                                End If
                                                            End If
                                                        End If
                                                    End If
                                                    ' taxRate records the rate after any override, so
                                                    ' the tax combo shows the same rate that was used as
                                                    ' the divisor.
                                                    taxRate = rate
                                                    If rate <> "" Then
                                                        Dim divisor As Decimal = CDec(rate) / 100
                                                        divisor = divisor + 1
                                                        divisor = CDec(MyReader("SalePrice")) / divisor
                                                        SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(Format(divisor, "0.00")))
                                                    Else
                                                        SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(MyReader("SalePrice")))
                                                    End If
                                                End If
                                            End If
                                        End If
                                    ' Tier 1 repeats the steps of tier 0 using SalePrice2.
                                    Case 1
                                        If MyReader("SalePrice2") IsNot DBNull.Value Then
                                            If TypeComboBox.SelectedItem.ToString = "Non GST" OrElse TypeComboBox.SelectedItem.ToString = "Bill of Supply" Then
                                                SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(MyReader("SalePrice2")))
                                            Else
                                                If My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                                                    SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(MyReader("SalePrice2")))
                                                    taxRate = BillingData.GetProductTaxRatesByName(MyReader("ProductName").ToString)(2)
                                                Else
                                                    Dim rate As String = BillingData.GetProductTaxRatesByName(MyReader("ProductName").ToString)(2)
                                                    If productKind = "Product" Then
                                                        If productCategory = "Apparel" Then
                                                            If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty Then
                                                                If Convert.ToDouble(CDec(MyReader("SalePrice2"))) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                                                    rate = My.Forms.DashboardForm.ApparelTaxRate
                                                                End If
                                                            End If
                                                        ElseIf productCategory = "Footwear" Then
                                                            If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty Then
                                                                If Convert.ToDouble(CDec(MyReader("SalePrice2"))) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                                                    rate = My.Forms.DashboardForm.FootwearTaxRate
                                                                End If
                                                            End If
                                                        End If
                                                    End If
                                                    taxRate = rate
                                                    If rate <> "" Then
                                                        Dim divisor As Decimal = CDec(rate) / 100
                                                        divisor = divisor + 1
                                                        divisor = CDec(MyReader("SalePrice2")) / divisor
                                                        SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(Format(divisor, "0.00")))
                                                    Else
                                                        SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(MyReader("SalePrice2")))
                                                    End If
                                                End If
                                            End If
                                        Else
                                            ' A NULL SalePrice2 on a GST invoice still records the
                                            ' product's tax rate. Tier 0 and the Else tier do not
                                            ' do this.
                                            If TypeComboBox.SelectedItem.ToString = "GST" Then
                                                taxRate = BillingData.GetProductTaxRatesByName(MyReader("ProductName").ToString)(2)
                                            End If
                                        End If
                                    ' Tier 2 mirrors tier 1 using SalePrice3, including the rate
                                    ' lookup when the price is NULL.
                                    Case 2
                                        If MyReader("SalePrice3") IsNot DBNull.Value Then
                                            If TypeComboBox.SelectedItem.ToString = "Non GST" OrElse TypeComboBox.SelectedItem.ToString = "Bill of Supply" Then
                                                SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(MyReader("SalePrice3")))
                                            Else
                                                If My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                                                    SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(MyReader("SalePrice3")))
                                                    taxRate = BillingData.GetProductTaxRatesByName(MyReader("ProductName").ToString)(2)
                                                Else
                                                    Dim rate As String = BillingData.GetProductTaxRatesByName(MyReader("ProductName").ToString)(2)
                                                    If productKind = "Product" Then
                                                        If productCategory = "Apparel" Then
                                                            If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty Then
                                                                If Convert.ToDouble(CDec(MyReader("SalePrice3"))) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                                                    rate = My.Forms.DashboardForm.ApparelTaxRate
                                                                End If
                                                            End If
                                                        ElseIf productCategory = "Footwear" Then
                                                            If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty Then
                                                                If Convert.ToDouble(CDec(MyReader("SalePrice3"))) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                                                    rate = My.Forms.DashboardForm.FootwearTaxRate
                                                                End If
                                                            End If
                                                        End If
                                                    End If
                                                    taxRate = rate
                                                    If rate <> "" Then
                                                        Dim divisor As Decimal = CDec(rate) / 100
                                                        divisor = divisor + 1
                                                        divisor = CDec(MyReader("SalePrice3")) / divisor
                                                        SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(Format(divisor, "0.00")))
                                                    Else
                                                        SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(MyReader("SalePrice3")))
                                                    End If
                                                End If
                                            End If
                                        Else
                                            If TypeComboBox.SelectedItem.ToString = "GST" Then
                                                taxRate = BillingData.GetProductTaxRatesByName(MyReader("ProductName").ToString)(2)
                                            End If
                                        End If
                                    ' Any category outside 0 to 2 is handled exactly like tier 0,
                                    ' using SalePrice.
                                    Case Else
                                        If MyReader("SalePrice") IsNot DBNull.Value Then
                                            If TypeComboBox.SelectedItem.ToString = "Non GST" OrElse TypeComboBox.SelectedItem.ToString = "Bill of Supply" Then
                                                SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(MyReader("SalePrice")))
                                            Else
                                                If My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                                                    SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(MyReader("SalePrice")))
                                                    taxRate = BillingData.GetProductTaxRatesByName(MyReader("ProductName").ToString)(2)
                                                Else
                                                    Dim rate As String = BillingData.GetProductTaxRatesByName(MyReader("ProductName").ToString)(2)
                                                    If productKind = "Product" Then
                                                        If productCategory = "Apparel" Then
                                                            If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty Then
                                                                If Convert.ToDouble(CDec(MyReader("SalePrice"))) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                                                    rate = My.Forms.DashboardForm.ApparelTaxRate
                                                                End If
                                                            End If
                                                        ElseIf productCategory = "Footwear" Then
                                                            If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty Then
                                                                If Convert.ToDouble(CDec(MyReader("SalePrice"))) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                                                    rate = My.Forms.DashboardForm.FootwearTaxRate
                                                                End If
                                                            End If
                                                        End If
                                                    End If
                                                    taxRate = rate
                                                    If rate <> "" Then
                                                        Dim divisor As Decimal = CDec(rate) / 100
                                                        divisor = divisor + 1
                                                        divisor = CDec(MyReader("SalePrice")) / divisor
                                                        SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(Format(divisor, "0.00")))
                                                    Else
                                                        SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(MyReader("SalePrice")))
                                                    End If
                                                End If
                                            End If
                                        End If
                                End Select
                            Else
                                ' In this branch the prices came from the serial row or price list
                                ' as raw strings, so CDec parses them. An empty minimum price is
                                ' skipped rather than converted.
                                If minSalePrice <> String.Empty Then
                                    If TypeComboBox.SelectedItem.ToString = "Non GST" OrElse TypeComboBox.SelectedItem.ToString = "Bill of Supply" Then
                                        minSalePrice = AppUtilities.FormatAmount(CDec(minSalePrice))
                                    Else
                                        If My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                                            minSalePrice = AppUtilities.FormatAmount(CDec(minSalePrice))
                                        Else
                                            Dim rate As String = BillingData.GetProductTaxRatesByName(MyReader("ProductName").ToString)(2)
                                            If productKind = "Product" Then
                                                If productCategory = "Apparel" Then
                                                    If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty Then
                                                        ' The limit is tested against the minimum price
                                                        ' itself, not against the sale price. The two values
                                                        ' can therefore fall on different sides of the limit
                                                        ' and get different rates.
                                                        If Convert.ToDouble(CDec(minSalePrice)) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                                            rate = My.Forms.DashboardForm.ApparelTaxRate
                                                        End If
                                                    End If
                                                ElseIf productCategory = "Footwear" Then
                                                    If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty Then
                                                        If Convert.ToDouble(CDec(minSalePrice)) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                                            rate = My.Forms.DashboardForm.FootwearTaxRate
                                                        End If
                                                    End If
                                                End If
                                            End If
                                            If rate <> "" Then
                                                Dim divisor As Decimal = CDec(rate) / 100
                                                divisor = divisor + 1
                                                divisor = CDec(minSalePrice) / divisor
                                                minSalePrice = AppUtilities.FormatAmount(CDec(Format(divisor, "0.00")))
                                            Else
                                                minSalePrice = AppUtilities.FormatAmount(CDec(minSalePrice))
                                            End If
                                        End If
                                    End If
                                End If
                                ' salePrice is never empty in this branch, so SalePriceTextBox is
                                ' always written here, unlike in the tier branches above.
                                If TypeComboBox.SelectedItem.ToString = "Non GST" OrElse TypeComboBox.SelectedItem.ToString = "Bill of Supply" Then
                                    SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(salePrice))
                                Else
                                    If My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                                        SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(salePrice))
                                        taxRate = BillingData.GetProductTaxRatesByName(MyReader("ProductName").ToString)(2)
                                    Else
                                        Dim rate As String = BillingData.GetProductTaxRatesByName(MyReader("ProductName").ToString)(2)
                                        If productKind = "Product" Then
                                            If productCategory = "Apparel" Then
                                                If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty Then
                                                    ' The override test uses the parsed salePrice string
                                                    ' from the serial row or price list.
                                                    If Convert.ToDouble(CDec(salePrice)) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                                        rate = My.Forms.DashboardForm.ApparelTaxRate
                                                    End If
                                                End If
                                            ElseIf productCategory = "Footwear" Then
                                                If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty Then
                                                    If Convert.ToDouble(CDec(salePrice)) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                                        rate = My.Forms.DashboardForm.FootwearTaxRate
                                                    End If
                                                End If
                                            End If
                                        End If
                                        ' As in the tier branches, taxRate keeps the rate after
                                        ' any override for the tax combo.
                                        taxRate = rate
                                        If rate <> "" Then
                                            Dim divisor As Decimal = CDec(rate) / 100
                                            divisor = divisor + 1
                                            divisor = CDec(salePrice) / divisor
                                            SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(Format(divisor, "0.00")))
                                        Else
                                            SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(salePrice))
                                        End If
                                    End If
                                End If
                            End If
                            ' SaleDiscount is a percentage that is applied to the line total
                            ' below. A NULL discount shows blank, which Val reads as 0.
                            If MyReader("SaleDiscount") IsNot DBNull.Value Then
                                ProductDiscountTextBox.Text = AppUtilities.FormatAmount(CDec(MyReader("SaleDiscount")))
                            Else
                                ProductDiscountTextBox.Text = ""
                            End If

                            If MyReader("Description") IsNot DBNull.Value Then
                                ProductDescriptionTextBox.Text = MyReader("Description").ToString
                            Else
                                ProductDescriptionTextBox.Text = ""
                            End If
                            ' The serial number read from the stock row is shown only when the
                            ' product's SerialTracking is true. A NULL or false value blanks the
                            ' box.
                            If MyReader("SerialTracking") IsNot DBNull.Value Then
                                If CBool(MyReader("SerialTracking")) = True Then
                                    SerialNoTextBox.Text = serialNo
                                Else
                                    SerialNoTextBox.Text = ""
                                End If
                            Else
                                SerialNoTextBox.Text = ""
                            End If
                            ' A blank quantity defaults to 1. A non-blank quantity is kept as it
                            ' is.
                            If Trim(QuantityTextBox.Text) = "" Then
                                QuantityTextBox.Text = "1"
                            End If
                            ' The line total is quantity × sale price, minus the discount
                            ' percentage of that amount. For example, quantity 2, price 500 and
                            ' discount 10 give 1000 − 100 = 900. A quantity of zero or less shows
                            ' a total of 0.
                            Dim lineTotal As Decimal = 0
                            If Val(QuantityTextBox.Text) <= 0 Then
                                TotalPriceTextBox.Text = AppUtilities.FormatAmount(lineTotal)
                            Else
                                ' The product uses the price now in SalePriceTextBox, which is the
                                ' price after any tax back-out above.
                                lineTotal = CDec(Val(QuantityTextBox.Text) * Val(SalePriceTextBox.Text))
                                Dim discount As Decimal = 0
                                If Val(ProductDiscountTextBox.Text) > 0 Then
                                    ' The discount is taken from the undiscounted total, with the
                                    ' percentage divided by 100.
                                    discount = CDec(Convert.ToDouble(lineTotal) * Val(ProductDiscountTextBox.Text) / 100)
                                End If
                                lineTotal = lineTotal - discount
                                TotalPriceTextBox.Text = AppUtilities.FormatAmount(Decimal.Round(lineTotal, 2))
                                TotalPriceTextBox.Text = AppUtilities.FormatAmount(lineTotal)
                            End If
                            ' Cess is set only on GST invoices with cess enabled and a cess rate
                            ' on the product. Otherwise the combo keeps its current text.
                            If My.Forms.DashboardForm.GstCessEnabled = True AndAlso TypeComboBox.SelectedItem.ToString = "GST" AndAlso MyReader("CessRate") IsNot DBNull.Value Then
                                CessComboBox.Text = Val(MyReader("CessRate"))
                            End If
                            ' On GST invoices the tax combo receives taxRate. An empty taxRate
                            ' passes through Val as 0.
                            If TypeComboBox.SelectedItem.ToString = "GST" Then
                                ItemTaxComboBox.Text = AppUtilities.FormatAmount(CDec(Val(taxRate)))
                            End If
                            ' Focus moves to the unit selector, and the code box is cleared once a
                            ' product master row has been applied.
                            UomComboBox.Focus()
                            CodeTextBox.Text = ""

                            ' Removing before adding stops the handler from stacking a second
                            ' subscription on top of the one reattached at the product name step.
                            RemoveHandler ItemTextBox.TextChanged, AddressOf OnItemSearchTextChanged
                            AddHandler ItemTextBox.TextChanged, AddressOf OnItemSearchTextChanged
                            isLoaded = True
                        End If
                    End Using

                End Using
            End Using
            ' A whole-number MRP is shown without decimals. "250.00" gives Val 250 and CInt 250,
            ' so 250 is shown. "250.75" compares 250.75 with 251, so the text is kept. An empty
            ' MRP clears the box.
            If mrp <> String.Empty Then
                If Val(mrp) = CInt(mrp) Then
                    MrpTextBox.Text = CInt(mrp)
                Else
                    MrpTextBox.Text = mrp
                End If
            Else
                MrpTextBox.Text = mrp
            End If
            ' The minimum sale price, made tax-exclusive where it was converted above, is kept in
            ' a form field. This method only writes that field.
            _minSalePriceText = minSalePrice
            ' This pair also runs when no product master row was read, so the handler detached at
            ' the start is restored on that path too.
            RemoveHandler ItemTextBox.TextChanged, AddressOf OnItemSearchTextChanged
            AddHandler ItemTextBox.TextChanged, AddressOf OnItemSearchTextChanged
            ' With auto-add on, the MRP is stored in LastMrp and the Add button is clicked in
            ' code. The method then ends before the product info step. This happens whether or not
            ' a product master row was found.
            If My.Forms.DashboardForm.AutoAddItem = True Then
                LastMrp = String.Empty
                LastMrp = mrp
                AddButton.PerformClick()
                Exit Sub
            End If
            ' Product info is shown only for a loaded product. _sqlConnection is opened just for
            ' this call and closed after it. The arguments are the product id twice, a fixed tag,
            ' the MRP, the minimum price and the trimmed unit text.
            If isLoaded = True Then
                _sqlConnection.Open()
                ShowProductInfo(productId, "PRODUCTMASTR", productId, mrp, minSalePrice, Trim(UomComboBox.Text), "1")
                _sqlConnection.Close()
            End If
        End If
    End Sub

End Class
