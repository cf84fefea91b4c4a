' Loads a stock item, picked by the id of its StockSerials row, into the quotation's item-entry
' fields. LoadProduct first reads the serial row for MRP, minimum price and the sale price of the
' current price category, and can fall back to the product price list. It then reads the active
' ProductMaster row to fill the name, units, discount, description, tax and cess. Each price is
' shown as stored or reduced to its pre-tax amount, depending on the bill type in CmbType, the
' dashboard's SalePriceExcludesTax setting and the apparel and footwear price limits. It then
' computes the line total and, unless auto-add is on, calls ShowItemStockAndPrice.
Imports System.Data.SqlServerCe
Imports DevExpress.XtraEditors.Filtering.Templates
Imports DevExpress.XtraRichEdit.Commands

Partial Public Class QuotationForm
    Inherits Form


    ''' <summary>
    ''' Reset to False on every successful product load, so a freshly loaded item always starts on
    ''' its primary unit.
    ''' </summary>
    Dim secondUnitSelected As Boolean
    ''' <summary>
    ''' Minimum sale price of the currently loaded item, kept as text. It is pre-tax when the
    ''' tax-stripping branch ran, so later checks compare against the same basis as SalePriceBox.
    ''' </summary>
    Dim minSalePrice As String

    ''' <summary>
    ''' Fills the item-entry fields for one stock serial row. Nothing is returned; the result is the
    ''' state of the form's controls plus minSalePrice, and the stock/price display when auto-add is
    ''' off.
    ''' </summary>
    Friend Sub LoadProduct(serialId As String)
        ' An empty id leaves the current entry untouched: the method exits before clearing fields
        ' or detaching any handler.
        If serialId = "" Then Exit Sub

        ' FilterSuggestions is detached until the end of the method so writing the product name
        ' into ItemBox does not start a suggestion search. It is reattached after both readers are
        ' closed.
        RemoveHandler ItemBox.TextChanged, AddressOf FilterSuggestions
        ClearItemFields()

        ' Stays empty if the serial row is missing or has no product, in which case the
        ' ProductMaster lookup finds nothing and ready stays False.
        Dim productId As String = String.Empty

        ' These hold text as read from the database. Empty means "not supplied", and later steps
        ' test for that to decide which source wins.
        Dim minPrice As String = String.Empty
        Dim salePrice As String = String.Empty
        Dim mrp As String = String.Empty
        Dim taxRate As String = String.Empty

        ' First source of prices: the serial row itself, which can carry its own MRP, minimum and
        ' up to three category sale prices.
        Dim query As String = "Select SerialNo, ProductId, MinSalePrice, SalePrice, MRP, SalePrice2, SalePrice3 FROM StockSerials WHERE Id = @Id"

        ' Each query opens its own connection, closed by Using before the next query runs.
        Using con12 As New SqlCeConnection(connectionString)
            Using cmds89 As New SqlCeCommand(query, con12)
                cmds89.Parameters.AddWithValue("Id", serialId)
                con12.Open()

                Using reader As SqlCeDataReader = cmds89.ExecuteReader()
                    If reader.Read Then
                        If reader("ProductId") IsNot DBNull.Value Then
                            productId = reader("ProductId").ToString()
                        End If

                        If reader("MinSalePrice") IsNot DBNull.Value Then
                            minPrice = reader("MinSalePrice").ToString()
                        End If

                        ' priceCat picks the price column: 0 uses SalePrice, 1 uses SalePrice2, 2
                        ' uses SalePrice3, and any other value falls back to SalePrice. The
                        ' ProductMaster branch below uses the same mapping.
                        Select Case priceCat
                            Case 0
                                If reader("SalePrice") IsNot DBNull.Value Then
                                    salePrice = reader("SalePrice").ToString()
                                End If
                            Case 1
                                If reader("SalePrice2") IsNot DBNull.Value Then
                                    salePrice = reader("SalePrice2").ToString()
                                End If
                            Case 2
                                If reader("SalePrice3") IsNot DBNull.Value Then
                                    salePrice = reader("SalePrice3").ToString()
                                End If
                            Case Else
                                If reader("SalePrice") IsNot DBNull.Value Then
                                    salePrice = reader("SalePrice").ToString()
                                End If
                        End Select

                        ' The MRP box shows a whole number when the value has no fraction. For
                        ' example, "250.00" gives Val 250 and CInt 250, so the box shows "250".
                        ' "99.5" gives Val 99.5 but CInt 100, so the raw text is kept.
                        If reader("MRP") IsNot DBNull.Value Then
                            mrp = reader("MRP").ToString()
                            If mrp <> String.Empty Then
                                If Val(mrp) = CInt(mrp) Then
                                    MrpTextBox.Text = CInt(mrp)
                                Else
                                    MrpTextBox.Text = mrp
                                End If
                            Else
                                MrpTextBox.Text = mrp
                            End If
                        End If

                        If reader("SerialNo") IsNot DBNull.Value Then
                            Dim serialNo As String = reader("SerialNo").ToString()
                        End If
                    End If
                End Using
            End Using
        End Using

        '----- If sale price is empty then check Gcode of the product and take saleprice if applicable
        If salePrice = String.Empty AndAlso My.Forms.DashboardForm.UseProductPriceList = True Then
            ' Reached only when the serial row gave no sale price and the dashboard enables the
            ' price list. From how it is indexed here, element 0 is MRP, 1 the minimum price, and
            ' 2 to 4 the three category sale prices.
            Dim prices As String() = BillingData.GetProductPrices(productId)
            ' The list is used only when it has a base sale price. Otherwise mrp and minPrice keep
            ' the serial row's values and salePrice stays empty, so the ProductMaster prices are
            ' used below.
            If prices(2) <> String.Empty Then
                If prices(0) <> String.Empty Then
                    mrp = prices(0)
                Else
                    mrp = String.Empty
                End If

                If prices(1) <> String.Empty Then
                    minPrice = prices(1)
                Else
                    minPrice = String.Empty
                End If

                ' Same category mapping as the serial row: 0 and any unknown category take element
                ' 2, 1 takes element 3, 2 takes element 4.
                Select Case priceCat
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

        ' Whatever mrp now holds is written to the box as plain text, replacing the whole-number
        ' form set while reading the serial row.
        MrpTextBox.Text = mrp
        minSalePrice = minPrice

        ' Set only after the active product row is found and every field is filled. It gates the
        ' stock/price display at the end.
        Dim ready As Boolean = False
        ' Status = 1 restricts the lookup to active products. An inactive or missing product
        ' leaves the cleared fields as they are.
        query = "Select ProductName, SalePrice, UoM, SaleDiscount, Description, SerialTracking, MinSalePrice, MRP, CessRate, SalePrice2, SalePrice3, CessRate, IGSTRate, SecondUnit, DefSalesUnit from ProductMaster where Id = @Id and Status = 1"
        '----- Filling the data fields
        Using con2 As New SqlCeConnection(connectionString)
            Using cmds As New SqlCeCommand(query, con2)
                cmds.Parameters.AddWithValue("Id", productId)
                con2.Open()

                Using reader As SqlCeDataReader = cmds.ExecuteReader()
                    If reader.Read Then
                        If reader("ProductName") IsNot DBNull.Value Then
                            ' Detaching again is harmless: removing a handler that is not attached
                            ' does nothing in Visual Basic.
                            RemoveHandler ItemBox.TextChanged, AddressOf FilterSuggestions
                            ItemBox.Text = reader("ProductName").ToString()
                        End If

                        ' ProcessLineUpdate is detached while the unit combo's items and text are
                        ' rewritten, so the line is not recalculated from half-loaded values. It
                        ' is reattached right after.
                        RemoveHandler UnitOfMeasureCombo.SelectedIndexChanged, AddressOf ProcessLineUpdate

                        ' In this mode the combo is rebuilt to list only this product's primary
                        ' unit and, if present, its second unit, with the primary unit selected.
                        ' Otherwise only the text is set, and a null unit blanks it.
                        If Defaults.ShowLogo = True Then
                            UnitOfMeasureCombo.DataSource = Nothing
                            UnitOfMeasureCombo.Items.Clear()
                            If reader("UoM") IsNot DBNull.Value Then
                                UnitOfMeasureCombo.Items.Add(reader("UoM").ToString())
                                UnitOfMeasureCombo.Text = reader("UoM").ToString()
                            End If
                            If reader("SecondUnit") IsNot DBNull.Value Then UnitOfMeasureCombo.Items.Add(reader("SecondUnit").ToString())
                            secondUnitSelected = False
                        Else
                            If reader("UoM") IsNot DBNull.Value Then
                                UnitOfMeasureCombo.Text = reader("UoM").ToString()
                            Else
                                UnitOfMeasureCombo.Text = ""
                            End If

                            secondUnitSelected = False
                        End If

                        AddHandler UnitOfMeasureCombo.SelectedIndexChanged, AddressOf ProcessLineUpdate

                        ' gcode comes from the product id and prdtyp from the name just written to
                        ' ItemBox. ItemBox must therefore be filled first; otherwise prdtyp would
                        ' be looked up for the previous or an empty name.
                        Dim gcode As String = BillingData.GetProductType(productId)
                        Dim prdtyp As String = BillingData.GetProductTypeByName(ItemBox.Text)

                        ' salePrice is still empty when neither the serial row nor the price list
                        ' supplied one. In that case all prices come from ProductMaster, and the
                        ' Else branch converts the prices already found.
                        If salePrice = String.Empty Then
                            If reader("MRP") IsNot DBNull.Value Then
                                mrp = reader("MRP").ToString()
                                MrpTextBox.Text = mrp
                            End If

                            If reader("MinSalePrice") IsNot DBNull.Value Then
                                ' Non GST and Bill of Supply bills show stored prices as they are.
                                ' SalePriceExcludesTax also keeps them, because they are already
                                ' net. Otherwise stored prices are treated as tax-inclusive and
                                ' the tax is stripped out.
                                If CmbType.SelectedItem.ToString() = "Non GST" OrElse CmbType.SelectedItem.ToString() = "Bill of Supply" Then
                                    minPrice = AppUtilities.FormatAmount(reader("MinSalePrice"))
                                ElseIf My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                                    minPrice = AppUtilities.FormatAmount(reader("MinSalePrice"))
                                Else
                                    '----- Check the applicable GST rate based on Gcode
                                    Dim gst As String = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString())(2)

                                    ' Only items typed "Product" in the Apparel or Footwear group
                                    ' at or below the configured limit get the group's special
                                    ' rate. For example, with an apparel limit of "1000", a stored
                                    ' price of 999 uses ApparelTaxRate and 1200 keeps the
                                    ' product's own rate. An empty limit disables the rule.
                                    If prdtyp = "Product" Then
                                        If gcode = "Apparel" Then
                                            If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty Then
                                                If Convert.ToDouble(CDec(reader("MinSalePrice"))) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                                    gst = My.Forms.DashboardForm.ApparelTaxRate
                                                End If
                                            End If
                                        ElseIf gcode = "Footwear" Then
                                            If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty Then
                                                If Convert.ToDouble(CDec(reader("MinSalePrice"))) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                                    gst = My.Forms.DashboardForm.FootwearTaxRate
                                                End If
                                            End If
                                        End If
                                    End If

                                    ' An empty rate means there is no tax to strip, so the stored
                                    ' value is only formatted.
                                    If gst <> "" Then
                                        Dim lasaleprice As Decimal = 0

                                        ' Inclusive to pre-tax: price / (1 + rate/100). For
                                        ' example, rate "12" and a stored 1120 give 1 + 0.12 =
                                        ' 1.12 and 1120 / 1.12 = 1000. Format "0.00" then rounds
                                        ' to two decimals before FormatAmount.
                                        lasaleprice = Decimal.Divide(gst, 100)
                                        lasaleprice = Decimal.Add(lasaleprice, 1)

                                        lasaleprice = Decimal.Divide(reader("MinSalePrice"), lasaleprice)
                                        minPrice = AppUtilities.FormatAmount(Format(lasaleprice, "0.00"))
                                    Else
                                        minPrice = AppUtilities.FormatAmount(reader("MinSalePrice"))
                                    End If
                                End If
                            End If

                            ' Each category repeats the minimum-price rules for its own sale price
                            ' column. The same price is used to test the apparel/footwear limit
                            ' and as the amount the tax is stripped from.
                            Select Case priceCat
                                Case 0
                                    If reader("SalePrice") IsNot DBNull.Value Then
                                        '----- Check the applicable GST rate based on Gcode and Saleprice
                                        If CmbType.SelectedItem.ToString() = "Non GST" OrElse CmbType.SelectedItem.ToString() = "Bill of Supply" Then
                                            SalePriceBox.Text = AppUtilities.FormatAmount(reader("SalePrice"))
                                        ElseIf My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                                            SalePriceBox.Text = AppUtilities.FormatAmount(reader("SalePrice"))
                                            ' With net prices the rate is still needed for
                                            ' ItemTaxCombo. The Non GST and Bill of Supply
                                            ' branches leave taxRate empty, but the tax combo is
                                            ' written only for GST bills.
                                            taxRate = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString())(2)
                                        Else
                                            Dim gst As String = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString())(2)

                                            If prdtyp = "Product" Then
                                                If gcode = "Apparel" Then
                                                    If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty Then
                                                        If Convert.ToDouble(CDec(reader("SalePrice"))) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                                            gst = My.Forms.DashboardForm.ApparelTaxRate
                                                        End If
                                                    End If
                                                ElseIf gcode = "Footwear" Then
                                                    If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty Then
                                                        If Convert.ToDouble(CDec(reader("SalePrice"))) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                                            gst = My.Forms.DashboardForm.FootwearTaxRate
                                                        End If
                                                    End If
                                                End If
                                            End If

                                            ' The effective rate, including any apparel/footwear
                                            ' override, is kept so ItemTaxCombo shows the rate
                                            ' that was actually stripped.
                                            taxRate = gst

                                            If gst <> "" Then
                                                Dim halfrate As Decimal = 0

                                                halfrate = Decimal.Divide(gst, 100)
                                                halfrate = Decimal.Add(halfrate, 1)

                                                halfrate = Decimal.Divide(reader("SalePrice"), halfrate)
                                                SalePriceBox.Text = AppUtilities.FormatAmount(Format(halfrate, "0.00"))
                                            Else
                                                SalePriceBox.Text = AppUtilities.FormatAmount(reader("SalePrice"))
                                            End If
                                        End If
                                    End If

                                ' SalePrice2 category, handled exactly like case 0 but on the
                                ' SalePrice2 column.
                                Case 1
                                    If reader("SalePrice2") IsNot DBNull.Value Then
                                        '----- Check the applicable GST rate based on Gcode and Saleprice
                                        If CmbType.SelectedItem.ToString() = "Non GST" OrElse CmbType.SelectedItem.ToString() = "Bill of Supply" Then
                                            SalePriceBox.Text = AppUtilities.FormatAmount(reader("SalePrice2"))
                                        ElseIf My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                                            SalePriceBox.Text = AppUtilities.FormatAmount(reader("SalePrice2"))
                                            taxRate = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString())(2)
                                        Else
                                            Dim gst As String = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString())(2)

                                            If prdtyp = "Product" Then
                                                If gcode = "Apparel" Then
                                                    If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty Then
                                                        If Convert.ToDouble(CDec(reader("SalePrice2"))) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                                            gst = My.Forms.DashboardForm.ApparelTaxRate
                                                        End If
                                                    End If
                                                ElseIf gcode = "Footwear" Then
                                                    If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty Then
                                                        If Convert.ToDouble(CDec(reader("SalePrice2"))) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                                            gst = My.Forms.DashboardForm.FootwearTaxRate
                                                        End If
                                                    End If
                                                End If
                                            End If

                                            taxRate = gst

                                            If gst <> "" Then
                                                Dim halfrate As Decimal = 0

                                                halfrate = Decimal.Divide(gst, 100)
                                                halfrate = Decimal.Add(halfrate, 1)

                                                halfrate = Decimal.Divide(reader("SalePrice2"), halfrate)
                                                SalePriceBox.Text = AppUtilities.FormatAmount(Format(halfrate, "0.00"))
                                            Else
                                                SalePriceBox.Text = AppUtilities.FormatAmount(reader("SalePrice2"))
                                            End If
                                        End If
                                    Else
                                        ' A null category price leaves SalePriceBox as cleared,
                                        ' but a GST bill still gets the product's rate so the tax
                                        ' combo is not left at zero.
                                        If CmbType.SelectedItem.ToString() = "GST" Then
                                            taxRate = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString())(2)
                                        End If
                                    End If

                                ' SalePrice3 category, same rules as case 1 on the SalePrice3
                                ' column.
                                Case 2
                                    If reader("SalePrice3") IsNot DBNull.Value Then
                                        '----- Check the applicable GST rate based on Gcode and Saleprice
                                        If CmbType.SelectedItem.ToString() = "Non GST" OrElse CmbType.SelectedItem.ToString() = "Bill of Supply" Then
                                            SalePriceBox.Text = AppUtilities.FormatAmount(reader("SalePrice3"))
                                        ElseIf My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                                            SalePriceBox.Text = AppUtilities.FormatAmount(reader("SalePrice3"))
                                            taxRate = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString())(2)
                                        Else
                                            Dim gst As String = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString())(2)

                                            If prdtyp = "Product" Then
                                                If gcode = "Apparel" Then
                                                    If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty Then
                                                        If Convert.ToDouble(CDec(reader("SalePrice3"))) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                                            gst = My.Forms.DashboardForm.ApparelTaxRate
                                                        End If
                                                    End If
                                                ElseIf gcode = "Footwear" Then
                                                    If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty Then
                                                        If Convert.ToDouble(CDec(reader("SalePrice3"))) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                                            gst = My.Forms.DashboardForm.FootwearTaxRate
                                                        End If
                                                    End If
                                                End If
                                            End If

                                            taxRate = gst

                                            If gst <> "" Then
                                                Dim halfrate As Decimal = 0

                                                halfrate = Decimal.Divide(gst, 100)
                                                halfrate = Decimal.Add(halfrate, 1)

                                                halfrate = Decimal.Divide(reader("SalePrice3"), halfrate)
                                                SalePriceBox.Text = AppUtilities.FormatAmount(Format(halfrate, "0.00"))
                                            Else
                                                SalePriceBox.Text = AppUtilities.FormatAmount(reader("SalePrice3"))
                                            End If
                                        End If
                                    Else
                                        If CmbType.SelectedItem.ToString() = "GST" Then
                                            taxRate = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString())(2)
                                        End If
                                    End If

                                ' Any category outside 0 to 2 behaves as case 0, using SalePrice.
                                Case Else
                                    If reader("SalePrice") IsNot DBNull.Value Then
                                        '----- Check the applicable GST rate based on Gcode and Saleprice
                                        If CmbType.SelectedItem.ToString() = "Non GST" OrElse CmbType.SelectedItem.ToString() = "Bill of Supply" Then
                                            SalePriceBox.Text = AppUtilities.FormatAmount(reader("SalePrice"))
                                        ElseIf My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                                            SalePriceBox.Text = AppUtilities.FormatAmount(reader("SalePrice"))
                                            taxRate = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString())(2)
                                        Else
                                            Dim gst As String = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString())(2)

                                            If prdtyp = "Product" Then
                                                If gcode = "Apparel" Then
                                                    If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty Then
                                                        If Convert.ToDouble(CDec(reader("SalePrice"))) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                                            gst = My.Forms.DashboardForm.ApparelTaxRate
                                                        End If
                                                    End If
                                                ElseIf gcode = "Footwear" Then
                                                    If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty Then
                                                        If Convert.ToDouble(CDec(reader("SalePrice"))) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                                            gst = My.Forms.DashboardForm.FootwearTaxRate
                                                        End If
                                                    End If
                                                End If
                                            End If

                                            taxRate = gst

                                            If gst <> "" Then
                                                Dim halfrate As Decimal = 0

                                                halfrate = Decimal.Divide(gst, 100)
                                                halfrate = Decimal.Add(halfrate, 1)

                                                halfrate = Decimal.Divide(reader("SalePrice"), halfrate)
                                                SalePriceBox.Text = AppUtilities.FormatAmount(Format(halfrate, "0.00"))
                                            Else
                                                SalePriceBox.Text = AppUtilities.FormatAmount(reader("SalePrice"))
                                            End If
                                        End If
                                    End If
                            End Select
                        Else
                            ' Here minPrice is the serial or price-list value as text, not a
                            ' database field, so CDec and Decimal.Divide convert it from the
                            ' string.
                            If minPrice <> String.Empty Then
                                If CmbType.SelectedItem.ToString() = "Non GST" OrElse CmbType.SelectedItem.ToString() = "Bill of Supply" Then
                                    minPrice = AppUtilities.FormatAmount(minPrice)
                                ElseIf My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                                    minPrice = AppUtilities.FormatAmount(minPrice)
                                Else
                                    '----- Check the applicable GST rate based on Gcode
                                    Dim gst As String = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString())(2)

                                    If prdtyp = "Product" Then
                                        If gcode = "Apparel" Then
                                            If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty Then
                                                If Convert.ToDouble(CDec(minPrice)) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                                    gst = My.Forms.DashboardForm.ApparelTaxRate
                                                End If
                                            End If
                                        ElseIf gcode = "Footwear" Then
                                            If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty Then
                                                If Convert.ToDouble(CDec(minPrice)) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                                    gst = My.Forms.DashboardForm.FootwearTaxRate
                                                End If
                                            End If
                                        End If
                                    End If

                                    If gst <> "" Then
                                        Dim lasaleprice As Decimal = 0

                                        lasaleprice = Decimal.Divide(gst, 100)
                                        lasaleprice = Decimal.Add(lasaleprice, 1)

                                        lasaleprice = Decimal.Divide(minPrice, lasaleprice)
                                        minPrice = AppUtilities.FormatAmount(Format(lasaleprice, "0.00"))
                                    Else
                                        minPrice = AppUtilities.FormatAmount(minPrice)
                                    End If
                                End If
                            End If

                            ' The sale price found earlier goes through the same bill-type and
                            ' tax-stripping rules as ProductMaster prices, so both sources give
                            ' the same basis in SalePriceBox.
                            If CmbType.SelectedItem.ToString() = "Non GST" OrElse CmbType.SelectedItem.ToString() = "Bill of Supply" Then
                                SalePriceBox.Text = AppUtilities.FormatAmount(salePrice)
                            ElseIf My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                                SalePriceBox.Text = AppUtilities.FormatAmount(salePrice)
                                taxRate = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString())(2)
                            Else
                                Dim gst As String = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString())(2)

                                If prdtyp = "Product" Then
                                    If gcode = "Apparel" Then
                                        If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty Then
                                            If Convert.ToDouble(CDec(salePrice)) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                                gst = My.Forms.DashboardForm.ApparelTaxRate
                                            End If
                                        End If
                                    ElseIf gcode = "Footwear" Then
                                        If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty Then
                                            If Convert.ToDouble(CDec(salePrice)) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                                gst = My.Forms.DashboardForm.FootwearTaxRate
                                            End If
                                        End If
                                    End If
                                End If

                                taxRate = gst

                                If gst <> "" Then
                                    Dim halfrate As Decimal = 0

                                    halfrate = Decimal.Divide(gst, 100)
                                    halfrate = Decimal.Add(halfrate, 1)

                                    ' For example, salePrice "560" at rate "12" gives 560 / 1.12 =
                                    ' 500.00.
                                    halfrate = Decimal.Divide(salePrice, halfrate)
                                    SalePriceBox.Text = AppUtilities.FormatAmount(Format(halfrate, "0.00"))
                                Else
                                    SalePriceBox.Text = AppUtilities.FormatAmount(salePrice)
                                End If
                            End If
                        End If

                        ' A null discount blanks the box, which Val below reads as 0, so no
                        ' discount is applied.
                        If reader("SaleDiscount") IsNot DBNull.Value Then
                            TxtProdDisc.Text = AppUtilities.FormatAmount(reader("SaleDiscount"))
                        Else
                            TxtProdDisc.Text = ""
                        End If
                        If reader("Description") IsNot DBNull.Value Then
                            ProductDescriptionBox.Text = reader("Description").ToString()
                        Else
                            ProductDescriptionBox.Text = ""
                        End If

                        ' A blank quantity defaults to 1 so a total is always produced for a new
                        ' line.
                        If Trim(QuantityBox.Text) = "" Then QuantityBox.Text = "1"

                        ' Line total is quantity times unit price less a percentage discount. For
                        ' example, quantity 2, price 500 and discount 10 give 1000 - 100 = 900. A
                        ' quantity of zero or less gives a total of 0.
                        Dim aa2 As Decimal = 0
                        If Val(QuantityBox.Text) <= 0 Then
                            TxtTotalPrice.Text = AppUtilities.FormatAmount(aa2)
                        Else
                            aa2 = Val(QuantityBox.Text) * Val(SalePriceBox.Text)
                            Dim ss1 As Decimal = 0
                            If Val(TxtProdDisc.Text) > 0 Then ss1 = aa2 * Val(TxtProdDisc.Text) / 100
                            aa2 = aa2 - ss1
                            TxtTotalPrice.Text = AppUtilities.FormatAmount(Decimal.Round(aa2, 2))
                            TxtTotalPrice.Text = AppUtilities.FormatAmount(aa2)
                        End If

                        ' Cess is filled only when the dashboard enables it, the bill is GST and
                        ' the product has a rate. Val then CStr shows it as a plain number, so
                        ' "12.00" becomes "12".
                        If (My.Forms.DashboardForm.GstCessEnabled = True) Then
                            If CmbType.SelectedItem.ToString() = "GST" AndAlso reader("CessRate") IsNot DBNull.Value Then CessCombo.Text = CStr(Val(reader("CessRate")))
                        End If

                        ' An empty taxRate reads as Val 0, so a GST bill with no known rate shows
                        ' a formatted zero.
                        If CmbType.SelectedItem.ToString() = "GST" Then
                            ItemTaxCombo.Text = AppUtilities.FormatAmount(Val(taxRate))
                        End If

                        ' Focus goes to quantity so the user can adjust it next, and the code box
                        ' is cleared for the next entry.
                        QuantityBox.Focus()
                        TxtCode.Text = ""

                        ' Set again after the tax-stripping steps so minSalePrice holds the final,
                        ' possibly pre-tax, minimum.
                        minSalePrice = minPrice
                        ready = True
                    End If
                End Using
            End Using
        End Using

        ' Reattached once both readers are closed. The suggestion filter is active only after the
        ' item fields are fully loaded.
        AddHandler ItemBox.TextChanged, AddressOf FilterSuggestions

        ' With auto-add off, the stock and price display is shown for the loaded item. It is
        ' skipped when no active product row was found.
        If Not My.Forms.DashboardForm.AutoAddItem Then
            If ready Then
                ' The shared sqlceConn is opened only for this call and closed right after, so it
                ' must be closed on entry here.
                sqlceConn.Open()

                minSalePrice = minPrice

                ShowItemStockAndPrice(productId, "PRODUCTMASTR", productId, mrp, minPrice, Trim(UnitOfMeasureCombo.Text), "1")

                sqlceConn.Close()
            End If
        End If
    End Sub
End Class
