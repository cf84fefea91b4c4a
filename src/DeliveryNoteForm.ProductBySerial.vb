' Fills the delivery-note item entry fields from a stock serial Id. LoadProduct first reads the
' serial's StockSerials row for its product Id and prices, may fall back to the product price
' list, and then reads the active ProductMaster row for the name, unit, discount, description,
' cess and any prices still missing. Prices are picked by the form's _priceLevel. On GST notes
' whose stored prices include tax, prices are turned into pre-tax amounts by dividing by one plus
' the tax rate. Search and unit-change handlers are detached while fields are written and attached
' again on both the found and not-found paths. When a product is found and AutoAddItem is off,
' stock information is shown through the form's shared _connection.
Imports System.Data.SqlServerCe

Partial Public Class DeliveryNoteForm
    Inherits Form

    ''' <summary>
    ''' An empty serialId does nothing at all. Prices from the serial row, then the price list, take
    ''' priority, and ProductMaster prices are used only when neither gave a sale price for the
    ''' current level. The method expects TypeComboBox to have a selected item, because
    ''' SelectedItem.ToString() is called on it in most branches.
    ''' </summary>
    Friend Sub LoadProduct(ByVal serialId As String)
        ' yaha hme SR se product ka name fetch krna hai
        If serialId <> "" Then ' agar serial no null ni hai to hi query chalao
            ' Detached before any field is reset or filled, so these writes to ItemTextBox do not
            ' start a product search. It is attached again right after the product name is
            ' written, or near the end when no product row is found.
            RemoveHandler ItemTextBox.TextChanged, AddressOf OnProductSearchTextChanged
            ClearItemInputs()

            ' These locals carry values from the serial lookup into the later steps. An empty
            ' string means "not found yet" and is what each fallback below tests for.
            Dim productId As String = String.Empty
            Dim minSalePrice As String = String.Empty
            Dim salePrice As String = String.Empty
            Dim mrp As String = String.Empty
            Dim serialNo As String = String.Empty
            ' Holds the tax rate that ends up in ItemTaxComboBox on GST notes. It stays empty when
            ' no branch sets it, for example when the level 0 SalePrice column is null.
            Dim lineTaxRate As String = String.Empty


            ' The row is matched on the serial's Id, not on SerialNo. All three sale price columns
            ' are selected, but only the one that matches _priceLevel is kept.
            Dim stp As String = "Select SerialNo, ProductId, MinSalePrice, SalePrice, MRP, SalePrice2, SalePrice3 FROM StockSerials WHERE Id = @Id"
            ' Becomes True only after a ProductMaster row is read. It decides whether the search
            ' handler still has to be reattached and whether stock info is shown.
            Dim found As Boolean
            ' Each lookup opens its own short-lived connection from _connectionString, which Using
            ' closes. This is separate from the form's _connection used at the end.
            Using con As New SqlCeConnection(_connectionString)
                Using cmd As New SqlCeCommand(stp, con)
                    cmd.Parameters.AddWithValue("Id", serialId)
                    con.Open()
                    Using dr As SqlCeDataReader = cmd.ExecuteReader
                        ' If no serial row exists, every local stays empty. productId is then
                        ' passed as an empty string to the price list and ProductMaster lookups.
                        If dr.Read Then
                            ' A column is copied only when it is not DBNull, so a null column
                            ' leaves its local empty and lets a later fallback supply the value.
                            If dr.Item("ProductId") IsNot DBNull.Value Then
                                productId = dr.Item("ProductId").ToString()
                            End If
                            If dr.Item("MinSalePrice") IsNot DBNull.Value Then
                                minSalePrice = dr.Item("MinSalePrice").ToString()
                            End If

                            ' Levels 0, 1 and 2 pick SalePrice, SalePrice2 and SalePrice3, and any
                            ' other value falls back to SalePrice. The price list and
                            ' ProductMaster steps below repeat this mapping.
                            Select Case _priceLevel
                                Case 0
                                    If dr.Item("SalePrice") IsNot DBNull.Value Then
                                        salePrice = dr.Item("SalePrice").ToString()
                                    End If
                                Case 1
                                    If dr.Item("SalePrice2") IsNot DBNull.Value Then
                                        salePrice = dr.Item("SalePrice2").ToString()
                                    End If
                                Case 2
                                    If dr.Item("SalePrice3") IsNot DBNull.Value Then
                                        salePrice = dr.Item("SalePrice3").ToString
                                    End If
                                Case Else
                                    If dr.Item("SalePrice") IsNot DBNull.Value Then
                                        salePrice = dr.Item("SalePrice").ToString()
                                    End If
                            End Select

                            If dr.Item("MRP") IsNot DBNull.Value Then
                                mrp = dr.Item("MRP").ToString()
                            End If
                            If dr.Item("SerialNo") IsNot DBNull.Value Then
                                Dim serialText As String = dr.Item("SerialNo").ToString()
                            End If

                        End If
                    End Using
                End Using
            End Using

            ' The price list is consulted only when the serial row gave no sale price for the
            ' current level and the dashboard has the price list option on. Elements 2, 3 and 4
            ' feed levels 0, 1 and 2. An empty element 2 is treated as "no list entry", and then
            ' nothing here changes.
            If salePrice = String.Empty AndAlso My.Forms.DashboardForm.UseProductPriceList Then
                Dim prices() As String = BillingData.GetProductPrices(productId)
                If prices(2) <> String.Empty Then
                    '0 - mrp, 1 - retail rate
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

                    ' A level 1 or 2 list price is taken as it is. If element 3 or 4 is empty,
                    ' salePrice stays empty and the ProductMaster prices are used below.
                    Select Case _priceLevel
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


            ' Reset before the second lookup. Only a ProductMaster row that is actually read sets
            ' it True again.
            found = False

            ' Only products with Status = 1 match, so a serial that points at any other status
            ' behaves like an unknown product.
            stp = "Select ProductName, SalePrice, UoM, SaleDiscount, Description, SerialTracking, MinSalePrice, MRP, SalePrice2, SalePrice3, CessRate, IgstRate, SecondUnit from ProductMaster where Id = @Id and Status = 1"
            Using con2 As New SqlCeConnection(_connectionString)
                Using cmd2 As New SqlCeCommand(stp, con2)
                    cmd2.Parameters.AddWithValue("Id", productId)
                    con2.Open()
                    Using dr2 As SqlCeDataReader = cmd2.ExecuteReader
                        If dr2.Read Then
                            If dr2.Item("ProductName") IsNot DBNull.Value Then
                                ' The handler is already detached from the start of the method, so
                                ' this Remove has no further effect. The Add after the write is
                                ' what restores typing-based search.
                                RemoveHandler ItemTextBox.TextChanged, AddressOf OnProductSearchTextChanged
                                ItemTextBox.Text = dr2.Item("ProductName").ToString()
                                AddHandler ItemTextBox.TextChanged, AddressOf OnProductSearchTextChanged
                            End If

                            ' Detached while the unit list and text are replaced, so OnUnitChanged
                            ' does not run for these programmatic changes.
                            RemoveHandler UnitComboBox.SelectedIndexChanged, AddressOf OnUnitChanged

                            ' With Defaults.ShowLogo set, the unit list is rebuilt from UoM and
                            ' the optional SecondUnit. DataSource is cleared first because
                            ' WinForms does not allow Items to be edited while a data source is
                            ' bound.
                            If Defaults.ShowLogo Then
                                UnitComboBox.DataSource = Nothing
                                UnitComboBox.Items.Clear()
                                If dr2.Item("UoM") IsNot DBNull.Value Then
                                    ' UoM becomes both the first list entry and the displayed
                                    ' text. SecondUnit, when present, is added as a second choice
                                    ' without being selected.
                                    UnitComboBox.Items.Add(dr2.Item("UoM").ToString())
                                    UnitComboBox.Text = dr2.Item("UoM").ToString()
                                End If
                                If dr2.Item("SecondUnit") IsNot DBNull.Value Then
                                    UnitComboBox.Items.Add(dr2.Item("SecondUnit").ToString())
                                End If
                                ' _isBaseSaved is reset to False on both branches, so every newly
                                ' loaded product starts from that state.
                                _isBaseSaved = False
                            Else
                                ' Without ShowLogo the existing list is kept and only the text
                                ' changes, and a null UoM blanks it.
                                If dr2.Item("UoM") IsNot DBNull.Value Then
                                    UnitComboBox.Text = dr2.Item("UoM").ToString()
                                Else
                                    UnitComboBox.Text = ""
                                End If
                                _isBaseSaved = False
                            End If

                            AddHandler UnitComboBox.SelectedIndexChanged, AddressOf OnUnitChanged


                            ' productType comes from the product Id and itemType from the name
                            ' just written to ItemTextBox. The Apparel and Footwear rate overrides
                            ' below apply only when itemType is "Product".
                            Dim productType As String = BillingData.GetProductType(productId)
                            Dim itemType As String = BillingData.GetProductTypeByName(ItemTextBox.Text)

                            ' This branch runs when neither the serial row nor the price list gave
                            ' a sale price, so prices come from ProductMaster. The Else branch
                            ' further down converts the prices that were found earlier instead.
                            If salePrice = String.Empty Then
                                ' The master MRP is copied only when it is not null, so an MRP
                                ' read from the serial row survives a null master value.
                                If dr2.Item("MRP") IsNot DBNull.Value Then
                                    mrp = dr2.Item("MRP").ToString()
                                End If
                                ' A minimum price from the serial row is replaced only when the
                                ' master column is not null. Otherwise the serial's value is kept
                                ' without formatting or tax conversion.
                                If dr2.Item("MinSalePrice") IsNot DBNull.Value Then

                                    ' Non GST and Bill of Supply notes carry no tax, so the stored
                                    ' price is shown as it is, only formatted.
                                    If TypeComboBox.SelectedItem.ToString() = "Non GST" OrElse TypeComboBox.SelectedItem.ToString() = "Bill of Supply" Then
                                        minSalePrice = AppUtilities.FormatAmount(dr2.Item("MinSalePrice"))
                                    Else
                                        ' When the dashboard says stored prices already exclude
                                        ' tax, no conversion is needed either.
                                        If My.Forms.DashboardForm.SalePriceExcludesTax Then
                                            minSalePrice = AppUtilities.FormatAmount(dr2.Item("MinSalePrice"))
                                        Else
                                            ' Element 2 of the product's tax rates, looked up by
                                            ' product name, is the rate used to back tax out of
                                            ' the price.
                                            Dim rate As String = BillingData.GetProductTaxRatesByName(dr2.Item("ProductName").ToString())(2)
                                            If itemType = "Product" Then
                                                If productType = "Apparel" Then
                                                    ' For Apparel and Footwear products the dashboard
                                                    ' can set a price limit. When the stored
                                                    ' tax-inclusive price is at or below that limit, the
                                                    ' dashboard's category rate replaces the product's
                                                    ' own rate. An empty limit turns the override off,
                                                    ' and Val reads a non-numeric limit as 0. Example:
                                                    ' with limit 1000, a price of 800 uses
                                                    ' ApparelTaxRate, while 1200 keeps the product rate.
                                                    If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty AndAlso (Convert.ToDouble(CDec(dr2.Item("MinSalePrice"))) <= Val(My.Forms.DashboardForm.ApparelPriceLimit)) Then
                                                        rate = My.Forms.DashboardForm.ApparelTaxRate
                                                    End If
                                                ElseIf productType = "Footwear" Then
                                                    If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty AndAlso (Convert.ToDouble(CDec(dr2.Item("MinSalePrice"))) <= Val(My.Forms.DashboardForm.FootwearPriceLimit)) Then
                                                        rate = My.Forms.DashboardForm.FootwearTaxRate
                                                    End If
                                                End If
                                            End If

                                            ' An empty rate means no tax rate is known, so the
                                            ' stored price is used unconverted.
                                            If rate <> "" Then
                                                ' Tax is removed as price / (1 + rate / 100), and
                                                ' the divisor variable is reused to hold the result.
                                                ' Example: rate 12 gives divisor 1.12, so a
                                                ' MinSalePrice of 1120 becomes 1000.00.
                                                Dim divisor As Decimal = CDec(rate) / 100
                                                divisor += 1
                                                divisor = CDec(dr2.Item("MinSalePrice")) / divisor

                                                ' Format rounds to two places before FormatAmount
                                                ' sees the value. Example: 100 / 1.18 = 84.7457…
                                                ' shows as 84.75.
                                                minSalePrice = AppUtilities.FormatAmount(Format(divisor, "0.00"))
                                            Else
                                                minSalePrice = AppUtilities.FormatAmount(dr2.Item("MinSalePrice"))
                                            End If
                                        End If

                                    End If

                                End If

                                ' in select Case condition we wil work wd diff price

                                Select Case _priceLevel
                                    ' Level 0 converts SalePrice with the same rules as
                                    ' MinSalePrice above. lineTaxRate records the rate used so
                                    ' ItemTaxComboBox can show it. If SalePrice is null,
                                    ' SalePriceTextBox is not written here and lineTaxRate stays
                                    ' empty.
                                    Case 0
                                        If dr2.Item("SalePrice") IsNot DBNull.Value Then

                                            If TypeComboBox.SelectedItem.ToString() = "Non GST" OrElse TypeComboBox.SelectedItem.ToString() = "Bill of Supply" Then
                                                SalePriceTextBox.Text = AppUtilities.FormatAmount(dr2.Item("SalePrice"))
                                            Else
                                                If My.Forms.DashboardForm.SalePriceExcludesTax Then
                                                    SalePriceTextBox.Text = AppUtilities.FormatAmount(dr2.Item("SalePrice"))
                                                    ' Prices already exclude tax, so the product's rate
                                                    ' is only recorded, not applied. The Apparel and
                                                    ' Footwear overrides are not considered on this
                                                    ' path.
                                                    lineTaxRate = BillingData.GetProductTaxRatesByName(dr2.Item("ProductName").ToString())(2)
                                                Else

                                                    Dim rate As String = BillingData.GetProductTaxRatesByName(dr2.Item("ProductName").ToString())(2)
                                                    If itemType = "Product" Then
                                                        If productType = "Apparel" Then
                                                            If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty AndAlso (Convert.ToDouble(CDec(dr2.Item("SalePrice"))) <= Val(My.Forms.DashboardForm.ApparelPriceLimit)) Then
                                                                rate = My.Forms.DashboardForm.ApparelTaxRate
                                                            End If
                                                        ElseIf productType = "Footwear" Then
                                                            If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty AndAlso (Convert.ToDouble(CDec(dr2.Item("SalePrice"))) <= Val(My.Forms.DashboardForm.FootwearPriceLimit)) Then
                                                                rate = My.Forms.DashboardForm.FootwearTaxRate
                                                            End If
                                                        End If
                                                    End If
                                                    ' The rate is recorded after any Apparel or Footwear
                                                    ' override, so the tax box shows the same rate that
                                                    ' was used for the conversion.
                                                    lineTaxRate = rate

                                                    If rate <> "" Then
                                                        Dim divisor As Decimal = CDec(rate) / 100
                                                        divisor += 1
                                                        ' Example: rate 18 and SalePrice 590 give 590 / 1.18
                                                        ' = 500.00 in SalePriceTextBox.
                                                        divisor = CDec(dr2.Item("SalePrice")) / divisor

                                                        SalePriceTextBox.Text = AppUtilities.FormatAmount(Format(divisor, "0.00"))
                                                    Else
                                                        SalePriceTextBox.Text = AppUtilities.FormatAmount(dr2.Item("SalePrice"))
                                                    End If
                                                End If

                                            End If
                                        End If
                                    ' Level 1 reads SalePrice2 and converts it exactly as level 0
                                    ' does.
                                    Case 1
                                        If dr2.Item("SalePrice2") IsNot DBNull.Value Then

                                            If TypeComboBox.SelectedItem.ToString() = "Non GST" OrElse TypeComboBox.SelectedItem.ToString() = "Bill of Supply" Then
                                                SalePriceTextBox.Text = AppUtilities.FormatAmount(dr2.Item("SalePrice2"))
                                            Else
                                                If My.Forms.DashboardForm.SalePriceExcludesTax Then
                                                    SalePriceTextBox.Text = AppUtilities.FormatAmount(dr2.Item("SalePrice2"))
                                                    lineTaxRate = BillingData.GetProductTaxRatesByName(dr2.Item("ProductName").ToString())(2)
                                                Else

                                                    Dim rate As String = BillingData.GetProductTaxRatesByName(dr2.Item("ProductName").ToString())(2)
                                                    If itemType = "Product" Then
                                                        If productType = "Apparel" Then
                                                            If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty AndAlso (Convert.ToDouble(CDec(dr2.Item("SalePrice2"))) <= Val(My.Forms.DashboardForm.ApparelPriceLimit)) Then
                                                                rate = My.Forms.DashboardForm.ApparelTaxRate
                                                            End If
                                                        ElseIf productType = "Footwear" Then
                                                            If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty AndAlso (Convert.ToDouble(CDec(dr2.Item("SalePrice2"))) <= Val(My.Forms.DashboardForm.FootwearPriceLimit)) Then
                                                                rate = My.Forms.DashboardForm.FootwearTaxRate
                                                            End If
                                                        End If
                                                    End If
                                                    lineTaxRate = rate

                                                    If rate <> "" Then
                                                        Dim divisor As Decimal = CDec(rate) / 100
                                                        divisor += 1
                                                        divisor = CDec(dr2.Item("SalePrice2")) / divisor

                                                        SalePriceTextBox.Text = AppUtilities.FormatAmount(Format(divisor, "0.00"))
                                                    Else
                                                        SalePriceTextBox.Text = AppUtilities.FormatAmount(dr2.Item("SalePrice2"))
                                                    End If
                                                End If

                                            End If
                                        Else
                                            ' When SalePrice2 is null on a GST note, the product's
                                            ' rate is still recorded so the tax box gets a value,
                                            ' even though no sale price is written.
                                            If TypeComboBox.SelectedItem.ToString() = "GST" Then
                                                lineTaxRate = BillingData.GetProductTaxRatesByName(dr2.Item("ProductName").ToString())(2)
                                            End If
                                        End If
                                    ' Level 2 mirrors level 1 using SalePrice3, including
                                    ' recording the rate when the column is null on a GST note.
                                    Case 2
                                        If dr2.Item("SalePrice3") IsNot DBNull.Value Then

                                            If TypeComboBox.SelectedItem.ToString() = "Non GST" OrElse TypeComboBox.SelectedItem.ToString() = "Bill of Supply" Then
                                                SalePriceTextBox.Text = AppUtilities.FormatAmount(dr2.Item("SalePrice3"))
                                            Else
                                                If My.Forms.DashboardForm.SalePriceExcludesTax Then
                                                    SalePriceTextBox.Text = AppUtilities.FormatAmount(dr2.Item("SalePrice3"))
                                                    lineTaxRate = BillingData.GetProductTaxRatesByName(dr2.Item("ProductName").ToString())(2)
                                                Else

                                                    Dim rate As String = BillingData.GetProductTaxRatesByName(dr2.Item("ProductName").ToString())(2)
                                                    If itemType = "Product" Then
                                                        If productType = "Apparel" Then
                                                            If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty AndAlso (Convert.ToDouble(CDec(dr2.Item("SalePrice3"))) <= Val(My.Forms.DashboardForm.ApparelPriceLimit)) Then
                                                                rate = My.Forms.DashboardForm.ApparelTaxRate
                                                            End If
                                                        ElseIf productType = "Footwear" Then
                                                            If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty AndAlso (Convert.ToDouble(CDec(dr2.Item("SalePrice3"))) <= Val(My.Forms.DashboardForm.FootwearPriceLimit)) Then
                                                                rate = My.Forms.DashboardForm.FootwearTaxRate
                                                            End If
                                                        End If
                                                    End If
                                                    lineTaxRate = rate

                                                    If rate <> "" Then
                                                        Dim divisor As Decimal = CDec(rate) / 100
                                                        divisor += 1
                                                        divisor = CDec(dr2.Item("SalePrice3")) / divisor

                                                        SalePriceTextBox.Text = AppUtilities.FormatAmount(Format(divisor, "0.00"))
                                                    Else
                                                        SalePriceTextBox.Text = AppUtilities.FormatAmount(dr2.Item("SalePrice3"))
                                                    End If
                                                End If

                                            End If
                                        Else
                                            If TypeComboBox.SelectedItem.ToString() = "GST" Then
                                                lineTaxRate = BillingData.GetProductTaxRatesByName(dr2.Item("ProductName").ToString())(2)
                                            End If
                                        End If
                                    ' Any other level is handled like level 0 and reads SalePrice.
                                    ' Unlike levels 1 and 2, a null column here leaves lineTaxRate
                                    ' empty.
                                    Case Else
                                        If dr2.Item("SalePrice") IsNot DBNull.Value Then

                                            If TypeComboBox.SelectedItem.ToString() = "Non GST" OrElse TypeComboBox.SelectedItem.ToString() = "Bill of Supply" Then
                                                SalePriceTextBox.Text = AppUtilities.FormatAmount(dr2.Item("SalePrice"))
                                            Else
                                                If My.Forms.DashboardForm.SalePriceExcludesTax Then
                                                    SalePriceTextBox.Text = AppUtilities.FormatAmount(dr2.Item("SalePrice"))
                                                    lineTaxRate = BillingData.GetProductTaxRatesByName(dr2.Item("ProductName").ToString())(2)
                                                Else

                                                    Dim rate As String = BillingData.GetProductTaxRatesByName(dr2.Item("ProductName").ToString())(2)
                                                    If itemType = "Product" Then
                                                        If productType = "Apparel" Then
                                                            If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty AndAlso (Convert.ToDouble(CDec(dr2.Item("SalePrice"))) <= Val(My.Forms.DashboardForm.ApparelPriceLimit)) Then
                                                                rate = My.Forms.DashboardForm.ApparelTaxRate
                                                            End If
                                                        ElseIf productType = "Footwear" Then
                                                            If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty AndAlso (Convert.ToDouble(CDec(dr2.Item("SalePrice"))) <= Val(My.Forms.DashboardForm.FootwearPriceLimit)) Then
                                                                rate = My.Forms.DashboardForm.FootwearTaxRate
                                                            End If
                                                        End If
                                                    End If
                                                    lineTaxRate = rate

                                                    If rate <> "" Then
                                                        Dim divisor As Decimal = CDec(rate) / 100
                                                        divisor += 1
                                                        divisor = CDec(dr2.Item("SalePrice")) / divisor

                                                        SalePriceTextBox.Text = AppUtilities.FormatAmount(Format(divisor, "0.00"))
                                                    Else
                                                        SalePriceTextBox.Text = AppUtilities.FormatAmount(dr2.Item("SalePrice"))
                                                    End If
                                                End If

                                            End If
                                        End If
                                End Select
                            Else
                                ' Prices from the serial row or the price list go through the same
                                ' GST rules here. salePrice is known to be non-empty on this
                                ' branch, while minSalePrice is converted only when present. Both
                                ' must be numeric text, because CDec is applied to them.
                                If minSalePrice <> String.Empty Then

                                    If TypeComboBox.SelectedItem.ToString() = "Non GST" OrElse TypeComboBox.SelectedItem.ToString() = "Bill of Supply" Then
                                        minSalePrice = AppUtilities.FormatAmount(minSalePrice)
                                    Else
                                        If My.Forms.DashboardForm.SalePriceExcludesTax Then
                                            minSalePrice = AppUtilities.FormatAmount(minSalePrice)
                                        Else

                                            Dim rate As String = BillingData.GetProductTaxRatesByName(dr2.Item("ProductName").ToString())(2)
                                            If itemType = "Product" Then
                                                If productType = "Apparel" Then
                                                    ' Each limit check uses the value being converted,
                                                    ' so the minimum price and the sale price can fall
                                                    ' on different sides of a limit and be converted
                                                    ' with different rates.
                                                    If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty AndAlso (Convert.ToDouble(CDec(minSalePrice)) <= Val(My.Forms.DashboardForm.ApparelPriceLimit)) Then
                                                        rate = My.Forms.DashboardForm.ApparelTaxRate
                                                    End If
                                                ElseIf productType = "Footwear" Then
                                                    If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty AndAlso (Convert.ToDouble(CDec(minSalePrice)) <= Val(My.Forms.DashboardForm.FootwearPriceLimit)) Then
                                                        rate = My.Forms.DashboardForm.FootwearTaxRate
                                                    End If
                                                End If
                                            End If

                                            If rate <> "" Then
                                                Dim divisor As Decimal = CDec(rate) / 100
                                                divisor += 1
                                                divisor = CDec(minSalePrice) / divisor

                                                minSalePrice = AppUtilities.FormatAmount(Format(divisor, "0.00"))
                                            Else
                                                minSalePrice = AppUtilities.FormatAmount(minSalePrice)
                                            End If
                                        End If

                                    End If
                                End If

                                ' The sale price is written to SalePriceTextBox, either
                                ' unconverted or with tax removed. On taxed paths lineTaxRate
                                ' records the rate that applies.
                                If TypeComboBox.SelectedItem.ToString() = "Non GST" OrElse TypeComboBox.SelectedItem.ToString() = "Bill of Supply" Then
                                    SalePriceTextBox.Text = AppUtilities.FormatAmount(salePrice)
                                Else
                                    If My.Forms.DashboardForm.SalePriceExcludesTax Then
                                        SalePriceTextBox.Text = AppUtilities.FormatAmount(salePrice)
                                        lineTaxRate = BillingData.GetProductTaxRatesByName(dr2.Item("ProductName").ToString())(2)
                                    Else

                                        Dim rate As String = BillingData.GetProductTaxRatesByName(dr2.Item("ProductName").ToString())(2)
                                        If itemType = "Product" Then
                                            If productType = "Apparel" Then
                                                If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty AndAlso (Convert.ToDouble(CDec(salePrice)) <= Val(My.Forms.DashboardForm.ApparelPriceLimit)) Then
                                                    rate = My.Forms.DashboardForm.ApparelTaxRate
                                                End If
                                            ElseIf productType = "Footwear" Then
                                                If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty AndAlso (Convert.ToDouble(CDec(salePrice)) <= Val(My.Forms.DashboardForm.FootwearPriceLimit)) Then
                                                    rate = My.Forms.DashboardForm.FootwearTaxRate
                                                End If
                                            End If
                                        End If
                                        lineTaxRate = rate

                                        If rate <> "" Then
                                            Dim divisor As Decimal = CDec(rate) / 100
                                            divisor += 1
                                            ' Example: salePrice "236" at rate 18 gives 236 / 1.18
                                            ' = 200.00.
                                            divisor = CDec(salePrice) / divisor

                                            SalePriceTextBox.Text = AppUtilities.FormatAmount(Format(divisor, "0.00"))
                                        Else
                                            SalePriceTextBox.Text = AppUtilities.FormatAmount(salePrice)
                                        End If
                                    End If
                                End If
                            End If

                            ' A null discount or description sets the box to empty rather than
                            ' leaving its current text.
                            If dr2.Item("SaleDiscount") IsNot DBNull.Value Then
                                ProductDiscountTextBox.Text = AppUtilities.FormatAmount(dr2.Item("SaleDiscount"))
                            Else
                                ProductDiscountTextBox.Text = ""
                            End If

                            If dr2.Item("Description") IsNot DBNull.Value Then
                                ProductDescriptionTextBox.Text = dr2.Item("Description").ToString()
                            Else
                                ProductDescriptionTextBox.Text = ""
                            End If

                            ' A quantity the user already typed is kept, and only a blank box
                            ' defaults to 1.
                            If Trim(QtyTextBox.Text) = "" Then
                                QtyTextBox.Text = "1"
                            End If

                            ' Line total is quantity × sale price, less a percentage discount. Val
                            ' reads only the leading number of each box, so non-numeric text
                            ' counts as 0, and a quantity of 0 or less gives a total of 0.
                            ' Example: quantity 2, price 150.00 and discount 10 give 300 − 30 =
                            ' 270.
                            Dim total As Decimal = 0
                            If Val(QtyTextBox.Text) <= 0 Then
                                TotalPriceTextBox.Text = AppUtilities.FormatAmount(total)
                            Else
                                total = Val(QtyTextBox.Text) * Val(SalePriceTextBox.Text)

                                Dim discount As Decimal = 0
                                ' The discount is a percentage of the gross line value and is
                                ' applied only when it is above zero. A blank or negative discount
                                ' leaves the total unchanged.
                                If Val(ProductDiscountTextBox.Text) > 0 Then
                                    discount = (total * Val(ProductDiscountTextBox.Text)) / 100
                                End If
                                total = total - discount

                                TotalPriceTextBox.Text = AppUtilities.FormatAmount(Decimal.Round(total, 2))
                                TotalPriceTextBox.Text = AppUtilities.FormatAmount(total)
                            End If

                            ' The cess rate is filled only when the dashboard enables cess and the
                            ' note type is GST. Val turns the stored rate into a number before it
                            ' becomes the combo text, and a null column leaves the combo as it
                            ' was.
                            If My.Forms.DashboardForm.GstCessEnabled Then
                                'calculate CESS rate
                                If TypeComboBox.SelectedItem.ToString() = "GST" Then
                                    If dr2.Item("CessRate") IsNot DBNull.Value Then
                                        CessComboBox.Text = Val(dr2.Item("CessRate"))
                                    End If
                                End If
                            End If

                            ' lineTaxRate passes through Val, so an empty rate is shown as a
                            ' formatted 0.
                            If TypeComboBox.SelectedItem.ToString() = "GST" Then
                                ItemTaxComboBox.Text = AppUtilities.FormatAmount(Val(lineTaxRate))
                            End If

                            ' The cursor is left in QtyTextBox and CodeTextBox is cleared once the
                            ' product fields are filled.
                            QtyTextBox.Focus()
                            CodeTextBox.Text = ""

                            ' Removing and then adding leaves exactly one subscription, whether
                            ' the handler was attached once or not at all at this point, so
                            ' repeated loads do not stack handlers.
                            RemoveHandler ItemTextBox.TextChanged, AddressOf OnProductSearchTextChanged
                            AddHandler ItemTextBox.TextChanged, AddressOf OnProductSearchTextChanged
                            found = True
                        End If
                    End Using
                End Using
            End Using
            ' MRP is shown without decimals when it is a whole number. Example: "250.00" gives Val
            ' 250, which equals CInt 250, so 250 is shown. For "249.50", Val gives 249.5 while
            ' CInt rounds to 250, so the text stays 249.50. A non-empty MRP has to be numeric for
            ' CInt.
            If mrp <> String.Empty Then
                If Val(mrp) = CInt(mrp) Then
                    MrpTextBox2.Text = CInt(mrp)
                Else
                    MrpTextBox2.Text = mrp
                End If
            Else
                MrpTextBox2.Text = mrp
            End If


            ' _barcodeText receives the final minimum price, converted or not, from whichever
            ' source supplied it.
            _barcodeText = minSalePrice
            ' Without a ProductMaster row, the handler removed at the start is still detached, so
            ' it is attached here and typing in ItemTextBox searches again.
            If Not found Then
                AddHandler ItemTextBox.TextChanged, AddressOf OnProductSearchTextChanged
            End If

            ' With AutoAddItem on, the method returns before the stock info step, and all the
            ' fields above stay filled.
            If My.Forms.DashboardForm.AutoAddItem Then
                Exit Sub
            End If
            If found Then
                ' The shared _connection is opened only around ShowProductStockInfo, so it has to
                ' be closed on entry, because Open fails on a connection that is already open. The
                ' call receives the product Id twice, "PRODUCTMASTR", the MRP, the final minimum
                ' price, the trimmed unit text and "1".
                _connection.Open()
                ShowProductStockInfo(productId, "PRODUCTMASTR", productId, mrp, minSalePrice, Trim(UnitComboBox.Text), "1")
                _connection.Close()
            End If
        End If
    End Sub

End Class
