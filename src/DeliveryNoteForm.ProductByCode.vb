' Fills the delivery note's item-entry controls from one active, non-internal ProductMaster row
' found by product code. LoadProductByCode reads the row, then detaches the item-name and unit
' change handlers so its own writes to those controls do not run them, and reattaches them
' afterwards. Prices come from the row or, when the dashboard enables a price list, from
' BillingData. For GST bills with tax-inclusive prices, they are turned into pre-tax amounts, with
' apparel and footwear rate overrides below a price limit. It then computes the line total and
' refreshes the stock display, using the form's shared _connection, _priceLevel, _isBaseSaved and
' _barcodeText.
Imports System.Data.SqlServerCe

Partial Public Class DeliveryNoteForm
    Inherits Form

    ''' <summary>
    ''' Set True at the start of each non-empty load below.
    ''' </summary>
    Dim _isLoadingItem As Boolean

    ''' <summary>
    ''' Clears the item inputs, then fills them from the first matching row; if no row matches, the
    ''' inputs stay cleared and the stock display is not refreshed.
    ''' </summary>
    Friend Sub LoadProductByCode(productCode As String)
        ' A Nothing code also compares equal to "" in Visual Basic, so both return without
        ' touching any control.
        If productCode <> "" Then
            _isEditing = True
            _isLoadingItem = True
            ' Detached so that setting ItemTextBox.Text to the product name does not start a new
            ' search; the Finally block reattaches it.
            RemoveHandler ItemTextBox.TextChanged, AddressOf OnProductSearchTextChanged
            ClearItemInputs()
            Dim mrp As String = String.Empty
            Dim minSalePrice As String = String.Empty
            Dim salePrice As String = String.Empty
            Dim taxRate As String = String.Empty
            Dim defaultUnit As String = String.Empty
            ' Opened before the Try, and closed in its Finally together with the reader.
            _connection.Open()
            Dim reader As SqlCeDataReader = Nothing
            Try
            Dim query As String = "Select Id, ProductName, SalePrice, SalePrice2, SalePrice3, MinSalePrice, MRP, UoM, SaleDiscount, Description, CessRate, IGSTRate, SecondUnit, DefSalesUnit from ProductMaster where InternalProduct = 0 and Status = 1 and " & _
                  "ProductCode = @ProductCode"
            Dim cmd As New SqlCeCommand(query, _connection)
            cmd.Parameters.AddWithValue("ProductCode", CType(productCode, String))
            reader = cmd.ExecuteReader()
            If reader.Read() Then
                ' From here productCode holds the row's Id, so the BillingData lookups and
                ' ShowProductStockInfo get the Id, not the typed code.
                productCode = reader("Id").ToString
                If reader("ProductName") IsNot DBNull.Value Then ItemTextBox.Text = reader("ProductName").ToString
                RemoveHandler UnitComboBox.SelectedIndexChanged, AddressOf OnUnitChanged
                ' With Defaults.ShowLogo the unit box becomes a list of the base unit and the
                ' optional second unit, and DefSalesUnit is applied after the load; otherwise only
                ' the box's text is set.
                If Defaults.ShowLogo = True Then
                    defaultUnit = reader("DefSalesUnit").ToString
                    ' The binding is cleared first because a WinForms ComboBox does not allow
                    ' Items to be changed while a DataSource is set.
                    UnitComboBox.DataSource = Nothing
                    UnitComboBox.Items.Clear()
                    If reader("UoM") IsNot DBNull.Value Then
                        UnitComboBox.Items.Add(reader("UoM").ToString)
                        UnitComboBox.Text = reader("UoM").ToString
                    End If
                    If reader("SecondUnit") IsNot DBNull.Value Then UnitComboBox.Items.Add(reader("SecondUnit").ToString)
                    _isBaseSaved = False
                Else
                    If reader("UoM") IsNot DBNull.Value Then
                        UnitComboBox.Text = reader("UoM").ToString
                    Else
                        UnitComboBox.Text = ""
                    End If
                    _isBaseSaved = False
                End If
                AddHandler UnitComboBox.SelectedIndexChanged, AddressOf OnUnitChanged
                If reader("MRP") IsNot DBNull.Value Then
                    mrp = reader("MRP").ToString
                    If mrp <> String.Empty Then
                        ' Shows whole numbers without decimals: "120.00" gives Val 120 and CInt
                        ' 120, so "120" is shown; "120.50" gives 120.5 against 120, so the text
                        ' stays as read.
                        If Val(mrp) = CInt(mrp) Then
                            MrpTextBox2.Text = CInt(mrp)
                        Else
                            MrpTextBox2.Text = mrp
                        End If
                    Else
                        MrpTextBox2.Text = mrp
                    End If
                End If
                If reader("MinSalePrice") IsNot DBNull.Value Then
                    minSalePrice = reader("MinSalePrice").ToString
                    ' Holds the raw value for now; it is replaced at the end by the formatted
                    ' pre-tax amount.
                    _barcodeText = minSalePrice
                End If
                ' Price levels 0, 1 and 2 pick SalePrice, SalePrice2 and SalePrice3; any other
                ' level falls back to SalePrice.
                Select Case _priceLevel
                    Case 0
                        If reader("SalePrice") IsNot DBNull.Value Then salePrice = reader("SalePrice").ToString
                    Case 1
                        If reader("SalePrice2") IsNot DBNull.Value Then salePrice = reader("SalePrice2").ToString
                    Case 2
                        If reader("SalePrice3") IsNot DBNull.Value Then salePrice = reader("SalePrice3").ToString
                    Case Else
                        If reader("SalePrice") IsNot DBNull.Value Then salePrice = reader("SalePrice").ToString
                End Select
                If My.Forms.DashboardForm.UseProductPriceList Then
                    ' Indexes used: 0 MRP, 1 minimum sale price, 2 to 4 the three sale price
                    ' levels; the list replaces the row values only when index 2 is not empty.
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
                ' Writes the MRP again, since the price list may have replaced the value shown
                ' above.
                If mrp <> String.Empty Then
                    If Val(mrp) = CInt(mrp) Then
                        MrpTextBox2.Text = CInt(mrp)
                    Else
                        MrpTextBox2.Text = mrp
                    End If
                Else
                    MrpTextBox2.Text = mrp
                End If
                ' The category is looked up by Id and the type by the displayed name; both decide
                ' the apparel and footwear overrides below.
                Dim productCategory As String = BillingData.GetProductType(productCode)
                Dim productType As String = BillingData.GetProductTypeByName(ItemTextBox.Text)
                If salePrice <> String.Empty Then
                    ' For "Non GST" and "Bill of Supply" bills the price is shown as is and
                    ' taxRate stays empty.
                    If TypeComboBox.SelectedItem.ToString = "Non GST" OrElse TypeComboBox.SelectedItem.ToString = "Bill of Supply" Then
                        SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(Val(salePrice)))
                    Else
                        ' Prices stored without tax are shown as is; only the rate, item 2 of the
                        ' product's tax rates, is kept.
                        If My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                            SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(Val(salePrice)))
                            taxRate = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString())(2)
                        Else
                            ' Starts from the product's own rate; a "Product" in Apparel or
                            ' Footwear whose price is at or below the dashboard's limit takes that
                            ' category's rate instead.
                            Dim gst As String = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString())(2)
                            If productType = "Product" Then
                                If productCategory = "Apparel" Then
                                    If My.Forms.DashboardForm.ApparelPriceLimit <> "" Then
                                        If Convert.ToDouble(CDec(Val(salePrice))) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                            gst = My.Forms.DashboardForm.ApparelTaxRate
                                        End If
                                    End If
                                ElseIf productCategory = "Footwear" Then
                                    If My.Forms.DashboardForm.FootwearPriceLimit <> "" Then
                                        If Convert.ToDouble(CDec(Val(salePrice))) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                            gst = My.Forms.DashboardForm.FootwearTaxRate
                                        End If
                                    End If
                                End If
                            End If
                            taxRate = gst
                            If gst <> "" Then
                                ' Strips tax from an inclusive price: rate "12" and price 1120
                                ' give divisor 1.12 and 1120 / 1.12 = 1000, shown as "1000.00".
                                Dim divisor As Decimal = CType(gst, Decimal) / 100
                                divisor = divisor + 1
                                divisor = CDec(Val(salePrice)) / divisor
                                SalePriceTextBox.Text = AppUtilities.FormatAmount(Format(divisor, "0.00"))
                            Else
                                SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(Val(salePrice)))
                            End If
                        End If
                    End If
                Else
                    ' With no sale price, a GST bill still gets the product's rate for the tax
                    ' box.
                    If TypeComboBox.SelectedItem.ToString = "GST" Then taxRate = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString())(2)
                End If
                ' The minimum price gets the same treatment, but the override limit is tested
                ' against the minimum price itself, so it can take a different rate than the sale
                ' price; taxRate is not changed here.
                If minSalePrice <> String.Empty Then
                    If TypeComboBox.SelectedItem.ToString = "Non GST" OrElse TypeComboBox.SelectedItem.ToString = "Bill of Supply" Then
                        minSalePrice = AppUtilities.FormatAmount(CDec(Val(minSalePrice)))
                    Else
                        If My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                            minSalePrice = AppUtilities.FormatAmount(CDec(Val(minSalePrice)))
                        Else
                            Dim gst As String = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString())(2)
                            If productType = "Product" Then
                                If productCategory = "Apparel" Then
                                    If My.Forms.DashboardForm.ApparelPriceLimit <> "" Then
                                        If Convert.ToDouble(CDec(Val(minSalePrice))) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                            gst = My.Forms.DashboardForm.ApparelTaxRate
                                        End If
                                    End If
                                ElseIf productCategory = "Footwear" Then
                                    If My.Forms.DashboardForm.FootwearPriceLimit <> "" Then
                                        If Convert.ToDouble(CDec(Val(minSalePrice))) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                            gst = My.Forms.DashboardForm.FootwearTaxRate
                                        End If
                                    End If
                                End If
                            End If
                            If gst <> "" Then
                                Dim divisor As Decimal = CType(gst, Decimal) / 100
                                divisor = divisor + 1
                                divisor = CDec(Val(minSalePrice)) / divisor
                                minSalePrice = AppUtilities.FormatAmount(Format(divisor, "0.00"))
                            Else
                                minSalePrice = AppUtilities.FormatAmount(CDec(Val(minSalePrice)))
                            End If
                        End If
                    End If
                End If
                ' Ends as the formatted pre-tax minimum price, or empty when there is none.
                _barcodeText = minSalePrice
                If reader("SaleDiscount") IsNot DBNull.Value Then
                    ProductDiscountTextBox.Text = AppUtilities.FormatAmount(CType(reader("SaleDiscount"), Decimal))
                Else
                    ProductDiscountTextBox.Text = ""
                End If
                If reader("Description") IsNot DBNull.Value Then
                    ProductDescriptionTextBox.Text = reader("Description").ToString
                Else
                    ProductDescriptionTextBox.Text = ""
                End If
                ' A blank quantity defaults to 1 so a total can be computed straight away.
                If Trim(QtyTextBox.Text) = "" Then QtyTextBox.Text = "1"
                Dim total As Decimal = Nothing
                ' Nothing for a Decimal is 0, so a quantity of zero or less shows a total of 0.
                If CDbl(Val(QtyTextBox.Text)) <= 0 Then
                    TotalPriceTextBox.Text = AppUtilities.FormatAmount(total)
                Else
                    ' Uses the pre-tax price just written to the text box: quantity 2, price 1000
                    ' and discount 10 give 2000 - 200 = 1800.
                    total = CType(CType(Val(QtyTextBox.Text) * Val(SalePriceTextBox.Text), Decimal), Decimal)
                    Dim discount As Decimal = 0
                    If Val(ProductDiscountTextBox.Text) > 0 Then
                        discount = CType(Convert.ToDouble(total) * Val(ProductDiscountTextBox.Text) / 100, Decimal)
                    End If
                    total = total - discount
                    TotalPriceTextBox.Text = AppUtilities.FormatAmount(Math.Round(total, 2))
                    TotalPriceTextBox.Text = AppUtilities.FormatAmount(total)
                End If
                ' Cess is filled only when the dashboard enables it and the bill type is exactly
                ' "GST".
                If My.Forms.DashboardForm.GstCessEnabled = True Then
                    If TypeComboBox.SelectedItem.ToString = "GST" Then
                        If reader("CessRate") IsNot DBNull.Value Then
                            CessComboBox.Text = CStr(Val(reader("CessRate")))
                        End If
                    End If
                End If
                If TypeComboBox.SelectedItem.ToString = "GST" Then
                    ' An empty rate gives Val("") = 0, so the box then shows a zero rate.
                    ItemTaxComboBox.Text = AppUtilities.FormatAmount(CDec(Val(taxRate)))
                End If
                ' Moves the cursor to the quantity and empties the code box for the next entry.
                QtyTextBox.Focus()
                CodeTextBox.Text = ""
                ' Passes the MRP and minimum price as read or converted, not the whole-number form
                ' shown in MrpTextBox2.
                ShowProductStockInfo(productCode, "PRODUCT MASTER", String.Empty, mrp, minSalePrice, Trim(UnitComboBox.Text), "1")
            End If
            Finally
            ' Runs even when a read or lookup inside the Try throws, so the reader and connection
            ' are closed and the item-name search handler comes back.
            If reader IsNot Nothing Then reader.Close()
            _connection.Close()
            AddHandler ItemTextBox.TextChanged, AddressOf OnProductSearchTextChanged
            End Try
            ' Applied after the reader is closed and the unit handler is back, so a selection
            ' change here runs OnUnitChanged.
            If Defaults.ShowLogo = True And defaultUnit <> String.Empty Then UnitComboBox.Text = defaultUnit
        End If
    End Sub
End Class
