' Loads a product into the sale order's item entry fields, starting from a stock serial record and
' choosing one of three sale prices by the form's price category. LoadProductById reads the
' StockSerials row for the given Id. If that row gives no price, it falls back to the dashboard's
' product price list. It then reads the active ProductMaster row to fill in the name, unit, price,
' discount, description, cess and tax rate. Prices are shown as stored for Non GST and Bill of
' Supply clients, or when the dashboard says sale prices exclude tax; otherwise they are treated
' as tax-inclusive and divided down to a base price. The ItemTextBox suggestion handler and the
' UomBox selection handler are detached while these fields are written from code, and reattached
' afterwards.
Imports System.Data.SqlServerCe
Imports BarcodeLib
Imports System.Math

Partial Public Class SaleOrderForm
    Inherits Form

#Region "AddProduct"

    ''' <summary>
    ''' SCode is matched against the Id column of StockSerials, not against SerialNo. Prices come
    ''' from three places in order of preference: the serial row, then the dashboard price list,
    ''' then the ProductMaster row. If no active ProductMaster row is found, the text fields keep
    ''' whatever state ClearItemFields left. In that case MRP and the minimum sale price are still
    ''' written from the serial data, and LoadItemDetails is not called.
    ''' </summary>
    Friend Sub LoadProductById(SCode As String)
        ' An empty code does nothing: no fields are cleared and no handlers change.
        If SCode <> "" Then
            ' Detaching the suggestion handler first means that ClearItemFields and the name
            ' assignment below do not pop up product suggestions. Every path that reaches the end
            ' of the method reattaches it.
            RemoveHandler ItemTextBox.TextChanged, AddressOf ShowProductSuggestions
            ClearItemFields()
            ' These locals start empty, and empty is used as the signal for "no value found". The
            ' later fallbacks test for String.Empty rather than Nothing.
            Dim ProductId As String = String.Empty
            Dim saleprice As String = String.Empty
            Dim MRP1 As String = String.Empty
            Dim batch1 As String = String.Empty
            Dim Minsaleprice As String = String.Empty
            Dim globalDefaultGstRate As String = String.Empty
            ' One serial row supplies the product link, the serial number, MRP, the minimum sale
            ' price and the three category prices.
            Dim selectstocser1 As String = "Select SerialNo, ProductId, MinSalePrice, SalePrice, MRP, SalePrice2, SalePrice3 FROM StockSerials WHERE Id = @Id"
            Using Con4 As New SqlCeConnection(_connectionString)
                Using cmd = New SqlCeCommand(selectstocser1, Con4)
                    cmd.Parameters.AddWithValue("Id", SCode)
                    Con4.Open()
                    Using dr As SqlCeDataReader = cmd.ExecuteReader()
                        ' If no serial row matches, every local stays empty, including ProductId.
                        ' The later lookups then run with an empty product Id.
                        If dr.Read() Then
                            If dr.Item("ProductId") IsNot DBNull.Value Then
                                ProductId = dr.Item("ProductId").ToString
                            End If
                            If dr.Item("MinSalePrice") IsNot DBNull.Value Then
                                Minsaleprice = dr.Item("MinSalePrice").ToString
                            End If
                            ' _priceCategory picks the price column: 0 selects SalePrice, 1
                            ' selects SalePrice2, 2 selects SalePrice3, and any other value falls
                            ' back to SalePrice. A null in the chosen column leaves saleprice
                            ' empty, which triggers the fallbacks below.
                            Select Case _priceCategory
                                Case 0
                                    If dr.Item("SalePrice") IsNot DBNull.Value Then
                                        saleprice = dr.Item("SalePrice").ToString
                                    End If
                                Case 1
                                    If dr.Item("SalePrice2") IsNot DBNull.Value Then
                                        saleprice = dr.Item("SalePrice2").ToString
                                    End If
                                Case 2
                                    If dr.Item("SalePrice3") IsNot DBNull.Value Then
                                        saleprice = dr.Item("SalePrice3").ToString
                                    End If
                                Case Else
                                    If dr.Item("SalePrice") IsNot DBNull.Value Then
                                        saleprice = dr.Item("SalePrice").ToString
                                    End If
                            End Select
                            If dr.Item("MRP") IsNot DBNull.Value Then
                                MRP1 = dr.Item("MRP").ToString
                            End If
                            ' The serial number is read into batch1, but the code shown here never
                            ' uses it afterwards.
                            If dr.Item("SerialNo") IsNot DBNull.Value Then
                                batch1 = dr.Item("SerialNo").ToString
                            End If
                        End If
                    End Using
                End Using
            End Using
            ' The price list is consulted only when the serial row gave no price for the current
            ' category and the dashboard has UseProductPriceList switched on.
            If saleprice = String.Empty Then
                If My.Forms.DashboardForm.UseProductPriceList Then
                    Dim productPricing() As String = BillingData.GetProductPrices(ProductId)
                    ' The price list is used only when element 2 of the returned array is
                    ' non-empty. In that case MRP and the minimum sale price are replaced
                    ' outright, even by empty values, so serial-row values for those two fields
                    ' are discarded.
                    If productPricing(2) <> String.Empty Then
                        If productPricing(0) <> String.Empty Then
                            MRP1 = productPricing(0)
                        Else
                            MRP1 = String.Empty
                        End If
                        If productPricing(1) <> String.Empty Then
                            Minsaleprice = productPricing(1)
                        Else
                            Minsaleprice = String.Empty
                        End If
                        ' Elements 2, 3 and 4 of the array line up with categories 0, 1 and 2, in
                        ' the same way as the columns read from the serial row above.
                        Select Case _priceCategory
                            Case 0
                                saleprice = productPricing(2)
                            Case 1
                                saleprice = productPricing(3)
                            Case 2
                                saleprice = productPricing(4)
                            Case Else
                                saleprice = productPricing(2)
                        End Select
                    End If
                End If
            End If
            ' validToBill becomes True only after an active ProductMaster row has been applied to
            ' the form. It gates the LoadItemDetails call at the end.
            Dim validToBill As Boolean = False
            'Condition returns true if data is present
            Dim selectstocser As String = "Select ProductName, SalePrice, UoM, SaleDiscount, Description, SerialTracking, MinSalePrice, MRP, SalePrice2, SalePrice3, CessRate, IgstRate, SecondUnit from ProductMaster where Id = @Id and Status = 1"
            Using Con6 As New SqlCeConnection(_connectionString)
                Using cmd = New SqlCeCommand(selectstocser, Con6)
                    cmd.Parameters.AddWithValue("Id", ProductId)
                    Con6.Open()
                    Using dr As SqlCeDataReader = cmd.ExecuteReader()
                        If dr.Read() Then
                            If dr.Item("ProductName") IsNot DBNull.Value Then
                                ' The suggestion handler is removed again before the name is
                                ' written, so that the write does not trigger suggestions. It is
                                ' added straight back afterwards.
                                RemoveHandler ItemTextBox.TextChanged, AddressOf ShowProductSuggestions
                                ItemTextBox.Text = dr.Item("ProductName").ToString
                                AddHandler ItemTextBox.TextChanged, AddressOf ShowProductSuggestions
                            End If
                            ' The UoM list is repopulated without firing UomBox_SelectedIndexChanged for
                            ' each change.
                            RemoveHandler UomBox.SelectedIndexChanged, AddressOf UomBox_SelectedIndexChanged
                            ' When Defaults.ShowLogo is set, the list is rebuilt with the main
                            ' unit selected and the second unit as an extra choice. Otherwise only
                            ' the text is set. Both paths reset _firstUnitPricesSaved, so a newly
                            ' loaded product starts from its catalogue price.
                            If Defaults.ShowLogo Then
                                ' DataSource is cleared before Items.Clear because the Items
                                ' collection cannot be changed while a data source is bound. The
                                ' list is then rebuilt with the main unit first, followed by the
                                ' second unit when there is one.
                                UomBox.DataSource = Nothing
                                UomBox.Items.Clear()
                                If dr.Item("UoM") IsNot DBNull.Value Then
                                    UomBox.Items.Add(dr.Item("UoM").ToString)
                                    UomBox.Text = dr.Item("UoM").ToString
                                End If
                                If dr.Item("SecondUnit") IsNot DBNull.Value Then
                                    UomBox.Items.Add(dr.Item("SecondUnit").ToString)
                                End If
                                _firstUnitPricesSaved = False
                            Else
                                If dr.Item("UoM") IsNot DBNull.Value Then
                                    UomBox.Text = dr.Item("UoM").ToString
                                Else
                                    UomBox.Text = ""
                                End If
                                _firstUnitPricesSaved = False
                            End If
                            AddHandler UomBox.SelectedIndexChanged, AddressOf UomBox_SelectedIndexChanged
                            ' Two type lookups are made. One is keyed by product Id and gives the
                            ' Apparel or Footwear class; the other is keyed by the product name
                            ' just written to ItemTextBox and gives the Product check. Both feed
                            ' the reduced-rate threshold tests below.
                            Dim lineItemIdentifier As String = BillingData.GetProductType(ProductId)
                            Dim billType As String = BillingData.GetProductTypeByName(ItemTextBox.Text)
                            ' This branch runs only when neither the serial row nor the price list
                            ' produced a sale price. MRP, the minimum price and the sale price
                            ' then all come from ProductMaster. The Else branch instead keeps the
                            ' already found saleprice and Minsaleprice and only converts them.
                            If saleprice = String.Empty Then
                                If dr.Item("MRP") IsNot DBNull.Value Then
                                    MRP1 = dr.Item("MRP").ToString
                                End If
                                If dr.Item("MinSalePrice") IsNot DBNull.Value Then
                                    ' The minimum price goes through the same three-way tax rule
                                    ' as the sale price. It is shown as stored for Non GST and
                                    ' Bill of Supply clients or when prices exclude tax; otherwise
                                    ' it is divided by (1 + rate/100).
                                    If ClientTypeBox.SelectedItem.ToString = "Non GST" OrElse ClientTypeBox.SelectedItem.ToString = "Bill of Supply" Then
                                        Minsaleprice = AppUtilities.FormatAmount(dr.Item("MinSalePrice"))
                                    ElseIf My.Forms.DashboardForm.SalePriceExcludesTax Then
                                        Minsaleprice = AppUtilities.FormatAmount(dr.Item("MinSalePrice"))
                                    Else
                                        ' Element 2 of the tax-rate array is taken as the default
                                        ' rate for this product name. The Apparel and Footwear
                                        ' tests below may replace it.
                                        Dim GstPrice As String = BillingData.GetProductTaxRatesByName(dr.Item("ProductName").ToString)(2)
                                        If billType = "Product" Then
                                            If lineItemIdentifier = "Apparel" Then
                                                ' For Apparel items, the stored tax-inclusive price
                                                ' is compared with the dashboard limit. For example,
                                                ' with a limit of 1000 and a stored price of 800,
                                                ' the dashboard ApparelTaxRate replaces the default
                                                ' rate. An empty limit skips the override.
                                                If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty AndAlso Convert.ToDouble(CDec(dr.Item("MinSalePrice"))) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                                    GstPrice = My.Forms.DashboardForm.ApparelTaxRate
                                                End If
                                            ElseIf lineItemIdentifier = "Footwear" Then
                                                If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty AndAlso Convert.ToDouble(CDec(dr.Item("MinSalePrice"))) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                                    GstPrice = My.Forms.DashboardForm.FootwearTaxRate
                                                End If
                                            End If
                                        End If
                                        If GstPrice <> "" Then
                                            ' This strips tax out of the stored price. For
                                            ' example, a rate of 18 gives 18/100 + 1 = 1.18, and a
                                            ' stored price of 118 gives 118 / 1.18 = 100.00 after
                                            ' formatting to two places.
                                            Dim pricebpre As Decimal = Decimal.Divide(GstPrice, 100)
                                            pricebpre += Decimal.One
                                            pricebpre = Decimal.Divide(dr.Item("MinSalePrice"), pricebpre)
                                            Minsaleprice = AppUtilities.FormatAmount(Format(pricebpre, "0.00"))
                                        Else
                                            Minsaleprice = AppUtilities.FormatAmount(dr.Item("MinSalePrice"))
                                        End If
                                    End If
                                End If
                                ' The sale price follows the same category mapping as the serial
                                ' lookup. Each case repeats one pattern: use the price as stored
                                ' for non-GST clients; record the default rate when prices exclude
                                ' tax; otherwise apply the Apparel or Footwear threshold and
                                ' divide out the tax. A null price column leaves SalePriceTextBox
                                ' as it was.
                                Select Case _priceCategory
                                    Case 0
                                        If dr.Item("SalePrice") IsNot DBNull.Value Then
                                            If ClientTypeBox.SelectedItem.ToString = "Non GST" OrElse ClientTypeBox.SelectedItem.ToString = "Bill of Supply" Then
                                                SalePriceTextBox.Text = AppUtilities.FormatAmount(dr.Item("SalePrice"))
                                            ElseIf My.Forms.DashboardForm.SalePriceExcludesTax Then
                                                SalePriceTextBox.Text = AppUtilities.FormatAmount(dr.Item("SalePrice"))
                                                ' When prices already exclude tax, the price is
                                                ' shown unchanged. The product's default rate is
                                                ' still kept, so the GST tax box below can show it.
                                                globalDefaultGstRate = BillingData.GetProductTaxRatesByName(dr.Item("ProductName").ToString)(2)
                                            Else
                                                Dim salepricebpre As String = BillingData.GetProductTaxRatesByName(dr.Item("ProductName").ToString)(2)
                                                If billType = "Product" Then
                                                    If lineItemIdentifier = "Apparel" Then
                                                        ' The threshold is tested against the tax-inclusive
                                                        ' SalePrice, before any division. A price exactly
                                                        ' equal to the limit also takes the Apparel rate.
                                                        If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty AndAlso Convert.ToDouble(CDec(dr.Item("SalePrice"))) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                                            salepricebpre = My.Forms.DashboardForm.ApparelTaxRate
                                                        End If
                                                    ElseIf lineItemIdentifier = "Footwear" Then
                                                        If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty AndAlso Convert.ToDouble(CDec(dr.Item("SalePrice"))) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                                            salepricebpre = My.Forms.DashboardForm.FootwearTaxRate
                                                        End If
                                                    End If
                                                End If
                                                ' The rate actually used, whether default or
                                                ' reduced, is remembered for the tax box. An empty
                                                ' rate leaves both the price and the tax box without
                                                ' a conversion.
                                                globalDefaultGstRate = salepricebpre
                                                If salepricebpre <> "" Then
                                                    Dim pricebpre As Decimal = Decimal.Divide(salepricebpre, 100)
                                                    pricebpre += Decimal.One
                                                    pricebpre = Decimal.Divide(dr.Item("SalePrice"), pricebpre)
                                                    SalePriceTextBox.Text = AppUtilities.FormatAmount(Format(pricebpre, "0.00"))
                                                Else
                                                    SalePriceTextBox.Text = AppUtilities.FormatAmount(dr.Item("SalePrice"))
                                                End If
                                            End If
                                        End If
                                    ' Category 1 repeats the Case 0 rules on the SalePrice2
                                    ' column, including the threshold test on that column's stored
                                    ' value.
                                    Case 1
                                        If dr.Item("SalePrice2") IsNot DBNull.Value Then
                                            If ClientTypeBox.SelectedItem.ToString = "Non GST" OrElse ClientTypeBox.SelectedItem.ToString = "Bill of Supply" Then
                                                SalePriceTextBox.Text = AppUtilities.FormatAmount(dr.Item("SalePrice2"))
                                            ElseIf My.Forms.DashboardForm.SalePriceExcludesTax Then
                                                SalePriceTextBox.Text = AppUtilities.FormatAmount(dr.Item("SalePrice2"))
                                                globalDefaultGstRate = BillingData.GetProductTaxRatesByName(dr.Item("ProductName").ToString)(2)
                                            Else
                                                Dim salepricebpre = BillingData.GetProductTaxRatesByName(dr.Item("ProductName").ToString)(2)
                                                If billType = "Product" Then
                                                    If lineItemIdentifier = "Apparel" Then
                                                        If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty AndAlso Convert.ToDouble(CDec(dr.Item("SalePrice2"))) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                                            salepricebpre = My.Forms.DashboardForm.ApparelTaxRate
                                                        End If
                                                    ElseIf lineItemIdentifier = "Footwear" Then
                                                        If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty AndAlso Convert.ToDouble(CDec(dr.Item("SalePrice2"))) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                                            salepricebpre = My.Forms.DashboardForm.FootwearTaxRate
                                                        End If
                                                    End If
                                                End If
                                                globalDefaultGstRate = salepricebpre
                                                If salepricebpre <> "" Then
                                                    Dim pricebpre As Decimal = Decimal.Divide(salepricebpre, 100)
                                                    pricebpre += Decimal.One
                                                    pricebpre = Decimal.Divide(dr.Item("SalePrice2"), pricebpre)
                                                    SalePriceTextBox.Text = AppUtilities.FormatAmount(Format(pricebpre, "0.00"))
                                                Else
                                                    SalePriceTextBox.Text = AppUtilities.FormatAmount(dr.Item("SalePrice2"))
                                                End If
                                            End If
                                        End If
                                    ' Category 2 repeats the same rules on the SalePrice3 column.
                                    Case 2
                                        If dr.Item("SalePrice3") IsNot DBNull.Value Then
                                            If ClientTypeBox.SelectedItem.ToString = "Non GST" OrElse ClientTypeBox.SelectedItem.ToString = "Bill of Supply" Then
                                                SalePriceTextBox.Text = AppUtilities.FormatAmount(dr.Item("SalePrice3"))
                                            ElseIf My.Forms.DashboardForm.SalePriceExcludesTax Then
                                                SalePriceTextBox.Text = AppUtilities.FormatAmount(dr.Item("SalePrice3"))
                                                globalDefaultGstRate = BillingData.GetProductTaxRatesByName(dr.Item("ProductName").ToString)(2)
                                            Else
                                                Dim salepricebpre = BillingData.GetProductTaxRatesByName(dr.Item("ProductName").ToString)(2)
                                                If billType = "Product" Then
                                                    If lineItemIdentifier = "Apparel" Then
                                                        If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty AndAlso Convert.ToDouble(CDec(dr.Item("SalePrice3"))) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                                            salepricebpre = My.Forms.DashboardForm.ApparelTaxRate
                                                        End If
                                                    ElseIf lineItemIdentifier = "Footwear" Then
                                                        If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty AndAlso Convert.ToDouble(CDec(dr.Item("SalePrice3"))) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                                            salepricebpre = My.Forms.DashboardForm.FootwearTaxRate
                                                        End If
                                                    End If
                                                End If
                                                globalDefaultGstRate = salepricebpre
                                                If salepricebpre <> "" Then
                                                    Dim pricebpre As Decimal = Decimal.Divide(salepricebpre, 100)
                                                    pricebpre += Decimal.One
                                                    pricebpre = Decimal.Divide(dr.Item("SalePrice3"), pricebpre)
                                                    SalePriceTextBox.Text = AppUtilities.FormatAmount(Format(pricebpre, "0.00"))
                                                Else
                                                    SalePriceTextBox.Text = AppUtilities.FormatAmount(dr.Item("SalePrice3"))
                                                End If
                                            End If
                                        End If
                                    ' Any unexpected category value is priced from SalePrice,
                                    ' exactly as in Case 0.
                                    Case Else
                                        If dr.Item("SalePrice") IsNot DBNull.Value Then
                                            If ClientTypeBox.SelectedItem.ToString = "Non GST" OrElse ClientTypeBox.SelectedItem.ToString = "Bill of Supply" Then
                                                SalePriceTextBox.Text = AppUtilities.FormatAmount(dr.Item("SalePrice"))
                                            ElseIf My.Forms.DashboardForm.SalePriceExcludesTax Then
                                                SalePriceTextBox.Text = AppUtilities.FormatAmount(dr.Item("SalePrice"))
                                                globalDefaultGstRate = BillingData.GetProductTaxRatesByName(dr.Item("ProductName").ToString)(2)
                                            Else
                                                Dim salepricebpre = BillingData.GetProductTaxRatesByName(dr.Item("ProductName").ToString)(2)
                                                If billType = "Product" Then
                                                    If lineItemIdentifier = "Apparel" Then
                                                        If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty AndAlso Convert.ToDouble(CDec(dr.Item("SalePrice"))) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                                            salepricebpre = My.Forms.DashboardForm.ApparelTaxRate
                                                        End If
                                                    ElseIf lineItemIdentifier = "Footwear" Then
                                                        If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty AndAlso Convert.ToDouble(CDec(dr.Item("SalePrice"))) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                                            salepricebpre = My.Forms.DashboardForm.FootwearTaxRate
                                                        End If
                                                    End If
                                                End If
                                                globalDefaultGstRate = salepricebpre
                                                If salepricebpre <> "" Then
                                                    Dim pricebpre As Decimal = Decimal.Divide(salepricebpre, 100)
                                                    pricebpre += Decimal.One
                                                    pricebpre = Decimal.Divide(dr.Item("SalePrice"), pricebpre)
                                                    SalePriceTextBox.Text = AppUtilities.FormatAmount(Format(pricebpre, "0.00"))
                                                Else
                                                    SalePriceTextBox.Text = AppUtilities.FormatAmount(dr.Item("SalePrice"))
                                                End If
                                            End If
                                        End If
                                End Select
                            Else
                                ' In this branch the minimum price comes from the serial row or
                                ' the price list, not from ProductMaster. It is converted only
                                ' when it is non-empty, so an empty value passes through unchanged
                                ' to _minSalePrice.
                                If Minsaleprice <> String.Empty Then
                                    If ClientTypeBox.SelectedItem.ToString = "Non GST" OrElse ClientTypeBox.SelectedItem.ToString = "Bill of Supply" Then
                                        Minsaleprice = AppUtilities.FormatAmount(Minsaleprice)
                                    ElseIf My.Forms.DashboardForm.SalePriceExcludesTax Then
                                        Minsaleprice = AppUtilities.FormatAmount(Minsaleprice)
                                    Else
                                        Dim GstPrice As String = BillingData.GetProductTaxRatesByName(dr.Item("ProductName").ToString)(2)
                                        If billType = "Product" Then
                                            If lineItemIdentifier = "Apparel" Then
                                                ' Here the threshold is compared with the minimum
                                                ' price itself. So a product can get the reduced
                                                ' rate on its minimum price while its sale price,
                                                ' tested separately below, does not.
                                                If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty AndAlso Convert.ToDouble(CDec(Minsaleprice)) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                                    GstPrice = My.Forms.DashboardForm.ApparelTaxRate
                                                End If
                                            ElseIf lineItemIdentifier = "Footwear" Then
                                                If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty AndAlso Convert.ToDouble(CDec(Minsaleprice)) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                                    GstPrice = My.Forms.DashboardForm.FootwearTaxRate
                                                End If
                                            End If
                                        End If
                                        If GstPrice <> "" Then
                                            Dim pricebpre As Decimal = Decimal.Divide(GstPrice, 100)
                                            pricebpre += Decimal.One
                                            pricebpre = Decimal.Divide(Minsaleprice, pricebpre)
                                            Minsaleprice = AppUtilities.FormatAmount(Format(pricebpre, "0.00"))
                                        Else
                                            Minsaleprice = AppUtilities.FormatAmount(Minsaleprice)
                                        End If
                                    End If
                                End If
                                ' The sale price found earlier gets the same three-way tax
                                ' handling as in the master-table branch. The product name is
                                ' still taken from the current master row.
                                If ClientTypeBox.SelectedItem.ToString = "Non GST" OrElse ClientTypeBox.SelectedItem.ToString = "Bill of Supply" Then
                                    SalePriceTextBox.Text = AppUtilities.FormatAmount(saleprice)
                                ElseIf My.Forms.DashboardForm.SalePriceExcludesTax Then
                                    SalePriceTextBox.Text = AppUtilities.FormatAmount(saleprice)
                                    globalDefaultGstRate = BillingData.GetProductTaxRatesByName(dr.Item("ProductName").ToString)(2)
                                Else
                                    Dim salepricebpre As String = BillingData.GetProductTaxRatesByName(dr.Item("ProductName").ToString)(2)
                                    If billType = "Product" Then
                                        If lineItemIdentifier = "Apparel" Then
                                            ' For example, with a Footwear limit of 500 and a
                                            ' saleprice of 450, the FootwearTaxRate replaces the
                                            ' default rate before tax is divided out.
                                            If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty AndAlso Convert.ToDouble(CDec(saleprice)) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                                salepricebpre = My.Forms.DashboardForm.ApparelTaxRate
                                            End If
                                        ElseIf lineItemIdentifier = "Footwear" Then
                                            If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty AndAlso Convert.ToDouble(CDec(saleprice)) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                                salepricebpre = My.Forms.DashboardForm.FootwearTaxRate
                                            End If
                                        End If
                                    End If
                                    globalDefaultGstRate = salepricebpre
                                    If salepricebpre <> "" Then
                                        Dim pricebpre As Decimal = Decimal.Divide(salepricebpre, 100)
                                        pricebpre += Decimal.One
                                        ' Under the same rule, a saleprice of 105 at a rate of 5
                                        ' becomes 105 / 1.05 = 100.00.
                                        pricebpre = Decimal.Divide(saleprice, pricebpre)
                                        SalePriceTextBox.Text = AppUtilities.FormatAmount(Format(pricebpre, "0.00"))
                                    Else
                                        SalePriceTextBox.Text = AppUtilities.FormatAmount(saleprice)
                                    End If
                                End If
                            End If
                            ' The discount is a percentage: the total below takes this value
                            ' divided by 100 of the line amount. A null discount clears the box.
                            If dr.Item("SaleDiscount") IsNot DBNull.Value Then
                                ProductDiscountTextBox.Text = AppUtilities.FormatAmount(dr.Item("SaleDiscount"))
                            Else
                                ProductDiscountTextBox.Text = ""
                            End If
                            If dr.Item("Description") IsNot DBNull.Value Then
                                ProductDescriptionTextBox.Text = dr.Item("Description").ToString
                            Else
                                ProductDescriptionTextBox.Text = ""
                            End If
                            ' A blank quantity defaults to 1, so the line total can be computed
                            ' straight away.
                            If Trim(QuantityTextBox.Text) = "" Then
                                QuantityTextBox.Text = "1"
                            End If
                            Dim cellamount As Decimal = 0.0
                            ' A zero or negative quantity gives a total of 0 instead of a negative
                            ' line amount.
                            If Val(QuantityTextBox.Text) <= 0 Then
                                TotalPriceTextBox.Text = AppUtilities.FormatAmount(cellamount)
                            Else
                                ' Val reads each text box up to its first non-numeric character,
                                ' so a blank sale price counts as 0. For example, a quantity of 2
                                ' at 100 with a 10 percent discount gives 200 - 20 = 180.
                                cellamount = Val(QuantityTextBox.Text) * Val(SalePriceTextBox.Text)
                                Dim dc As Decimal = 0D
                                If Val(ProductDiscountTextBox.Text) > 0 Then
                                    dc = (cellamount * Val(ProductDiscountTextBox.Text)) / 100
                                End If
                                cellamount = cellamount - dc
                                TotalPriceTextBox.Text = AppUtilities.FormatAmount(Decimal.Round(cellamount, 2))
                                TotalPriceTextBox.Text = AppUtilities.FormatAmount(cellamount)
                            End If
                            ' Cess is filled only when the dashboard has cess enabled, the client
                            ' type is GST and the product has a cess rate. Otherwise CessBox keeps
                            ' its current text.
                            If My.Forms.DashboardForm.GstCessEnabled AndAlso ClientTypeBox.SelectedItem.ToString = "GST" AndAlso dr.Item("CessRate") IsNot DBNull.Value Then
                                CessBox.Text = Val(dr.Item("CessRate"))
                            End If
                            ' The tax box shows the remembered rate only for GST clients. Val
                            ' turns an empty rate into 0. Non GST and Bill of Supply clients never
                            ' set the rate, and their tax box is left alone.
                            If ClientTypeBox.SelectedItem.ToString = "GST" Then
                                ItemTaxBox.Text = AppUtilities.FormatAmount(Val(globalDefaultGstRate))
                            End If
                            ' Focus moves to quantity, and the code box is cleared so that the
                            ' next code can be typed or scanned in.
                            QuantityTextBox.Focus()
                            CodeTextBox.Text = ""
                            ' Removing and then adding the handler leaves it attached once more
                            ' after the removal done at the start of the method.
                            RemoveHandler ItemTextBox.TextChanged, AddressOf ShowProductSuggestions
                            AddHandler ItemTextBox.TextChanged, AddressOf ShowProductSuggestions
                            validToBill = True
                        End If
                    End Using
                End Using
            End Using

            ' A whole-number MRP is shown without decimals. For example, "250.00" gives Val 250
            ' and CInt 250, so the box shows "250". "250.50" gives Val 250.5 but CInt 250 (CInt
            ' rounds half to even), so the text is kept as "250.50". An empty MRP skips CInt,
            ' which would fail on an empty string.
            If MRP1 <> String.Empty Then
                If Val(MRP1) = CInt(MRP1) Then
                    MrpTextBox.Text = CStr(CInt(MRP1))
                Else
                    MrpTextBox.Text = MRP1
                End If
            Else
                MrpTextBox.Text = MRP1
            End If
            ' _minSalePrice takes the minimum sale price after any tax conversion.
            _minSalePrice = Minsaleprice
            ' This reattachment covers the case where no active ProductMaster row was found.
            ' Otherwise the handler removed at the start would stay detached.
            RemoveHandler ItemTextBox.TextChanged, AddressOf ShowProductSuggestions
            AddHandler ItemTextBox.TextChanged, AddressOf ShowProductSuggestions
            'If system create new stockserialkey enable then stop insert new StockSerial

            If Not My.Forms.DashboardForm.AutoAddItem Then

                ' The form's shared _connection is opened just for this call and closed
                ' immediately after. The MRP and minimum price passed in are the final values set
                ' above, after tax conversion.
                If validToBill Then
                    _connection.Open()
                    LoadItemDetails(ProductId, "PRODUCTMASTR", ProductId, MRP1, Minsaleprice, Trim(UomBox.Text), "1")
                    _connection.Close()
                End If

            End If
        End If
    End Sub

#End Region

End Class
