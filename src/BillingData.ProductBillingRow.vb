' Looks up one active, non-deleted product in the ProductMaster table by code, id or name and
' returns its billing fields as a string array. The query is chosen from searchBy, and only the
' first matching row is read. One of three sale prices is picked by flag, and a price list can
' override MRP, minimum and sale prices. Unless the bill has no GST or the dashboard says prices
' exclude tax, the sale and minimum prices are converted from tax-inclusive to tax-exclusive
' amounts. The function uses the shared _connection and several DashboardForm settings.
Imports System.Data.SqlServerCe

Partial Module BillingData
    ''' <summary>
    ''' Returns {Id, name, unit, discount, description, MRP, min price, sale price, cess, GST rate,
    ''' second unit, default unit}. Index 0 holds the product Id, not its name. When no row matches,
    ''' every element except the GST rate is blank.
    ''' </summary>
    Public Function ReadProductRow(ByVal Keyword As String, ByVal flag As Integer, ByVal Billtype As String, ByVal searchBy As String) As String()
        Dim ItemPrice As String = String.Empty
        Dim itemname As String = String.Empty
        Dim unit As String = String.Empty
        Dim productName As String = String.Empty
        Dim MRP As String = String.Empty
        Dim MinPrice As String = String.Empty
        Dim secondunit As String = String.Empty
        Dim DiscountRate As String = String.Empty
        Dim Description As String = String.Empty
        Dim ItemCess As String = String.Empty
        Dim ItemGst As String = String.Empty
        Dim defaultunit As String = String.Empty
        Dim ItemDetail, command As String
        Dim productType, productCategory, taxRate, minTaxRate As String
        Dim priceDivisor, minPriceDivisor As Decimal
        Dim prices As String()
        Dim r As SqlCeDataReader
        ' The shared connection is opened only when it is closed, and it is left open after the
        ' call.
        If _connection.State = ConnectionState.Closed Then _connection.Open()
        command = searchBy
        Select Case command
            Case "CODE"
                ItemDetail = "Select Id, ProductName, SalePrice, SalePrice2, SalePrice3, MinSalePrice, MRP, CessRate, UoM, SaleDiscount, Description, IGSTRate, SecondUnit, DefSalesUnit from ProductMaster where InternalProduct = 0 and Status = 1 and ProductCode = @Keyword and Deleted = 0"
            Case "ID"
                ItemDetail = "Select Id, ProductName, SalePrice, SalePrice2, SalePrice3, MinSalePrice, MRP, CessRate, UoM, SaleDiscount, Description, IGSTRate, SecondUnit, DefSalesUnit from ProductMaster where Deleted = 0 and Status = 1 and Id = @Keyword"
            Case "NAME"
                ItemDetail = "Select Id, ProductName, SalePrice, SalePrice2, SalePrice3, MinSalePrice, MRP, CessRate, UoM, SaleDiscount, Description, IGSTRate, SecondUnit, DefSalesUnit from ProductMaster where ProductName = @Keyword and Deleted = 0 and Status = 1"
            ' An unrecognised searchBy returns ten blank elements, without the second-unit and
            ' default-unit entries that the normal path adds.
            Case Else
                Return {productName, itemname, unit, DiscountRate, Description, MRP, MinPrice, ItemPrice, ItemCess, ItemGst}
        End Select
        Using ds As SqlCeCommand = DirectCast(New SqlCeCommand(ItemDetail, _connection), SqlCeCommand)
        ' The keyword is passed as a parameter, so quotes in a product name or code do not change
        ' the SQL text.
        ds.Parameters.AddWithValue("Keyword", Keyword)
        r = ds.ExecuteReader()
        Try
        ' Only the first row is read, so under NAME a duplicate product name resolves to whichever
        ' matching row the reader returns first.
        If (r.Read) Then
            ' Keyword is replaced by the row's Id, so the price-list and category lookups below
            ' use the Id whatever the search mode was.
            Keyword = r("Id").ToString
            productName = Keyword
            If r("ProductName") IsNot DBNull.Value Then
                itemname = r("ProductName").ToString()
            End If
            If r("UoM") IsNot DBNull.Value Then
                unit = r("UoM").ToString()
            End If
            If r("SecondUnit") IsNot DBNull.Value Then
                secondunit = r("SecondUnit").ToString()
            End If
            If r("DefSalesUnit") IsNot DBNull.Value Then
                defaultunit = r("DefSalesUnit").ToString()
            End If
            If r("MRP") IsNot DBNull.Value Then
                MRP = r("MRP").ToString()
            End If
            If r("MinSalePrice") IsNot DBNull.Value Then
                MinPrice = r("MinSalePrice").ToString()
            End If
            ' A flag of 0, 1 or 2 selects SalePrice, SalePrice2 or SalePrice3, and any other value
            ' falls back to SalePrice.
            Select Case flag
                Case 0
                    If r("SalePrice") IsNot DBNull.Value Then
                        ItemPrice = r("SalePrice").ToString()
                    End If
                Case 1
                    If r("SalePrice2") IsNot DBNull.Value Then
                        ItemPrice = r("SalePrice2").ToString()
                    End If
                Case 2
                    If r("SalePrice3") IsNot DBNull.Value Then
                        ItemPrice = r("SalePrice3").ToString()
                    End If
                Case Else
                    If r("SalePrice") IsNot DBNull.Value Then
                        ItemPrice = r("SalePrice").ToString()
                    End If
            End Select
            If My.Forms.DashboardForm.UseProductPriceList Then
                prices = GetProductPrices(Keyword)
                ' The override applies only when the list has a first sale price. In that case MRP
                ' and the minimum price are replaced even by blanks, and flag picks prices(2), (3)
                ' or (4) in the same way as above.
                If prices(2) <> String.Empty Then
                    If prices(0) <> String.Empty Then
                        MRP = prices(0)
                    Else
                        MRP = String.Empty
                    End If
                    If prices(1) <> String.Empty Then
                        MinPrice = prices(1)
                    Else
                        MinPrice = String.Empty
                    End If
                    Select Case flag
                        Case 0
                            ItemPrice = prices(2)
                        Case 1
                            ItemPrice = prices(3)
                        Case 2
                            ItemPrice = prices(4)
                        Case Else
                            ItemPrice = prices(2)
                    End Select
                End If
            End If
            ' The category comes from the Id, while the type comes from the product name.
            productCategory = GetProductType(Keyword)
            productType = GetProductTypeByName(itemname)
            If ItemPrice <> String.Empty Then
                ' Non GST and Bill of Supply prices are only formatted, and ItemGst stays blank
                ' here.
                If Billtype = "Non GST" OrElse Billtype = "Bill of Supply" Then
                    ItemPrice = AppUtilities.FormatAmount(CDec(Val(ItemPrice)))
                ElseIf My.Forms.DashboardForm.SalePriceExcludesTax Then
                    ItemPrice = AppUtilities.FormatAmount(CDec(Val(ItemPrice)))
                    ' When sale prices already exclude tax, the price is kept as is and only the
                    ' rate (element 2 of the tax lookup) is recorded.
                    ItemGst = GetProductTaxRatesByName(r("ProductName").ToString)(2)
                Else
                    taxRate = GetProductTaxRatesByName(r("ProductName").ToString)(2)
                    If productType = "Product" Then
                        ' The threshold is compared against the tax-inclusive price. For example,
                        ' an apparel item at 900 with a limit of 1000 takes ApparelTaxRate instead
                        ' of its own rate.
                        If productCategory = "Apparel" Then
                            If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty Then
                                If CDec(Val(ItemPrice)) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                    taxRate = My.Forms.DashboardForm.ApparelTaxRate
                                End If
                            End If
                        ElseIf productCategory = "Footwear" Then
                            If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty Then
                                If CDec(Val(ItemPrice)) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                    taxRate = My.Forms.DashboardForm.FootwearTaxRate
                                End If
                            End If
                        End If
                    End If
                    ' ItemGst records the rate actually used, including any apparel or footwear
                    ' override.
                    ItemGst = taxRate
                    If taxRate <> "" Then
                        ' Worked example: a price of 1180 at 18 gives a divisor of 1.18, so 1180 /
                        ' 1.18 = 1000, which is rounded to 1000.00 before FormatAmount.
                        priceDivisor = CDec(taxRate) / 100
                        priceDivisor = priceDivisor + 1
                        priceDivisor = CDec(Val(ItemPrice)) / priceDivisor
                        ItemPrice = AppUtilities.FormatAmount(CDec(Format(priceDivisor, "0.00")))
                    Else
                        ItemPrice = AppUtilities.FormatAmount(CDec(Val(ItemPrice)))
                    End If
                End If
            Else
                ' With no sale price, a rate is still reported for GST bills so the line can carry
                ' tax later.
                If Billtype = "GST" Then
                    ItemGst = GetProductTaxRatesByName(r("ProductName").ToString)(2)
                End If
            End If
            If MinPrice <> String.Empty Then
                If Billtype = "Non GST" OrElse Billtype = "Bill of Supply" Then
                    MinPrice = AppUtilities.FormatAmount(CDec(Val(MinPrice)))
                ElseIf My.Forms.DashboardForm.SalePriceExcludesTax Then
                    MinPrice = AppUtilities.FormatAmount(CDec(Val(MinPrice)))
                Else
                    ' The minimum price repeats the threshold test using its own value, so it can
                    ' receive a different rate from the sale price. That rate is not written to
                    ' ItemGst.
                    minTaxRate = GetProductTaxRatesByName(r("ProductName").ToString)(2)
                    If productType = "Product" Then
                        If productCategory = "Apparel" Then
                            If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty Then
                                If CDec(Val(MinPrice)) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                    minTaxRate = My.Forms.DashboardForm.ApparelTaxRate
                                End If
                            End If
                        ElseIf productCategory = "Footwear" Then
                            If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty Then
                                If CDec(Val(MinPrice)) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                    minTaxRate = My.Forms.DashboardForm.FootwearTaxRate
                                End If
                            End If
                        End If
                    End If
                    If minTaxRate <> "" Then
                        minPriceDivisor = CDec(minTaxRate) / 100
                        minPriceDivisor = minPriceDivisor + 1
                        ' For example, a minimum of 590 at 18 gives 590 / 1.18 = 500.00.
                        minPriceDivisor = CDec(Val(MinPrice)) / minPriceDivisor
                        MinPrice = AppUtilities.FormatAmount(CDec(Format(minPriceDivisor, "0.00")))
                    Else
                        MinPrice = AppUtilities.FormatAmount(CDec(Val(MinPrice)))
                    End If
                End If
            End If
            If r("SaleDiscount") IsNot DBNull.Value Then
                ' The discount is converted with CDec directly rather than Val.
                DiscountRate = AppUtilities.FormatAmount(CDec(r("SaleDiscount")))
            End If
            If r("Description") IsNot DBNull.Value Then
                Description = r("Description").ToString
            End If
            ' Cess is filled only when the dashboard enables it and the bill is GST. Val turns the
            ' stored rate into a number, which is then held as a string.
            If My.Forms.DashboardForm.GstCessEnabled Then
                If Billtype = "GST" Then
                    If r("CessRate") IsNot DBNull.Value Then
                        Dim cstRate = r("CessRate")
                        ItemCess = Val(cstRate)
                    End If
                End If
            End If
            ' Val turns a blank rate into "0", so non-GST bills return "0" here rather than an
            ' empty string.
            ItemGst = Val(ItemGst)
        End If
        Finally
            ' The reader is closed in Finally even when a conversion above throws, and the Using
            ' block disposes the command afterwards.
            r.Close()
        End Try
        End Using
        ' When no row was read, every element except the GST rate is still the String.Empty it
        ' started as.
        Return {productName, itemname, unit, DiscountRate, Description, MRP, MinPrice, ItemPrice, ItemCess, ItemGst, secondunit, defaultunit}
    End Function

End Module
