' Fills the invoice line-entry fields from the code typed or scanned into CodeTextBox.
' ProcessBarcodeSearch first counts stock serials whose SerialNo starts with the code. Several
' matches hand the choice to SelectItemForm; otherwise the first serial row supplies the serial
' number, IMEI values and prices, and its ProductMaster row supplies name, units, discount,
' description, cess and tax. When no serial row leads to an active product, the code is matched
' exactly in BarcodeAutoSaved and the product is filled from ProductMaster alone. On invoices
' other than Non GST or Bill of Supply, tax-inclusive prices are shown net of tax, using the
' product's rate or an Apparel or Footwear rate below a price limit; both paths share one SqlCe
' connection and end by computing the line total.
Imports System.Data.SqlServerCe

Partial Public Class InvoiceForm2
    Inherits Form

    ''' <summary>
    ''' Runs the whole lookup for the current code. A blank or whitespace-only code leaves every
    ''' field as it is. The SQL work sits in a Try whose Finally closes the reader and connection
    ''' and re-attaches the item search handler, so every return path passes through that cleanup,
    ''' including the early Exit Sub statements and exceptions.
    ''' </summary>
    Private Sub ProcessBarcodeSearch()
        ' Trim is applied before the comparison, so a code of only spaces counts as empty and
        ' nothing below runs.
        If Trim(CodeTextBox.Text) <> "" Then
            ' Both flags are raised before any query runs, and this method does not lower them on
            ' any of its paths.
            IsLookupSuspended = True
            IsScanPending = True
            ' The item search handler is detached so that writing the product name into
            ' ItemTextBox below does not start a search. It is attached again however the lookup
            ' ends, also when it fails, so the search box keeps reacting to typing.
            RemoveHandler ItemTextBox.TextChanged, AddressOf OnItemSearchTextChanged
            ClearProductFields()
            ' One connection serves every command in this method. It is closed however the
            ' lookup ends, also when it fails.
            _sqlConnection.Open()
            ' Declared outside the Try so the Finally can close whichever reader is open when an
            ' exception occurs. It starts as Nothing, so a failure before the first ExecuteReader
            ' skips the Close.
            Dim reader As SqlCeDataReader = Nothing
            Try
            ' Counts the same rows that the serial query below reads. The trailing percent sign
            ' added to the parameter makes LIKE a prefix match, so the code "AB12" also matches
            ' the serial "AB123". Only rows with Deleted = 0 and an AccountType of PURCHASE or
            ' STOCK ADJUSTMENT CREDIT are counted.
            Dim countCommand As New SqlCeCommand("Select Count(ProductId) as Expr1 from StockSerials where SerialNo like @SearchWord and Deleted = 0 and (AccountType = 'PURCHASE' or AccountType = 'STOCK ADJUSTMENT CREDIT') and (Not AccountType = 'STOCK ADJUSTMENT DEBIT' OR Not AccountType = 'PURCHASE RETURN')", _sqlConnection)
            ' The typed text is bound as a parameter rather than joined into the SQL, and both
            ' ends are trimmed before the wildcard is appended.
            countCommand.Parameters.AddWithValue("@SearchWord", Trim(CodeTextBox.Text) & "%")
            reader = countCommand.ExecuteReader()
            ' An aggregate query returns a row even when nothing matches, so zero matches continue
            ' to the serial query with a count of 0.
            If reader.Read Then
                If Not (reader("Expr1") Is DBNull.Value) Then
                    ' With two or more matching serials the user must pick one. The typed code is
                    ' stored in _deliveryTerms and _includeCancelled is set before SelectItemForm
                    ' is shown modelessly with this form as owner, and the lookup stops. A count
                    ' of 0 or 1 falls through to the serial query.
                    If CInt(reader("Expr1").ToString) > 1 Then
                        _deliveryTerms = Trim(CodeTextBox.Text)
                        _includeCancelled = True
                        My.Forms.SelectItemForm.Show(Me)
                        ' After Exit Sub the Finally also runs. Because it removes the handler
                        ' before adding it, the AddHandler here does not leave it attached twice.
                        reader.Close()
                        _sqlConnection.Close()
                        AddHandler ItemTextBox.TextChanged, AddressOf OnItemSearchTextChanged
                        Exit Sub
                    End If
                End If
            Else
                ' Reached only if the count query yields no row at all; the method leaves without
                ' filling anything.
                reader.Close()
                _sqlConnection.Close()
                AddHandler ItemTextBox.TextChanged, AddressOf OnItemSearchTextChanged
                Exit Sub
            End If
            ' Closed before the reader variable and the shared connection are reused for the next
            ' command.
            reader.Close()

            ' Values from the serial row are kept as strings, and String.Empty means not found.
            ' That state steers later branches: for example, an empty salePrice sends the price
            ' calculation to the ProductMaster columns.
            Dim serialNo As String = String.Empty
            Dim stockSerialId As String = String.Empty
            Dim salePrice As String = String.Empty
            Dim minSalePrice As String = String.Empty
            Dim mrp As String = String.Empty
            Dim taxRate As String = String.Empty
            Dim imei1 As String = String.Empty
            Dim imei2 As String = String.Empty

            ' Same filter as the count query, and only the first row read is used. With zero
            ' matches nothing below runs and the code falls through to the barcode lookup; with
            ' one match that row is taken. No ORDER BY is given, so the row order is left to the
            ' database.
            Dim serialCommand As New SqlCeCommand("Select Id, SerialNo, ProductId, SalePrice, MinSalePrice, MRP, SalePrice2, SalePrice3, IMEI1, IMEI2 from StockSerials where SerialNo like @SearchWord and Deleted = 0 and (AccountType = 'PURCHASE' or AccountType = 'STOCK ADJUSTMENT CREDIT') and (Not AccountType = 'STOCK ADJUSTMENT DEBIT' OR Not AccountType = 'PURCHASE RETURN')", _sqlConnection)
            serialCommand.Parameters.AddWithValue("@SearchWord", Trim(CodeTextBox.Text) & "%")
            reader = serialCommand.ExecuteReader()
            If reader.Read Then
                ' Each column is copied only when it is not NULL, so a NULL keeps the String.Empty
                ' default.
                If Not (reader("Id") Is DBNull.Value) Then
                    stockSerialId = reader("Id").ToString
                End If
                If Not (reader("SerialNo") Is DBNull.Value) Then
                    serialNo = reader("SerialNo").ToString
                End If
                If Not (reader("IMEI1") Is DBNull.Value) Then
                    imei1 = reader("IMEI1").ToString
                End If
                If Not (reader("IMEI2") Is DBNull.Value) Then
                    imei2 = reader("IMEI2").ToString
                End If
                ' _priceCategory picks the price column: 0 uses SalePrice, 1 uses SalePrice2, 2
                ' uses SalePrice3, and any other value falls back to SalePrice. A NULL in the
                ' chosen column leaves salePrice empty, even if another price column has a value.
                Select Case _priceCategory
                    Case 0
                        If Not (reader("SalePrice") Is DBNull.Value) Then
                            ' Only the sale price is formatted here. MinSalePrice and MRP keep the
                            ' raw column text, which the conversions further down reformat.
                            salePrice = AppUtilities.FormatAmount(CDec(reader("SalePrice")))
                        End If
                    Case 1
                        If Not (reader("SalePrice2") Is DBNull.Value) Then
                            salePrice = AppUtilities.FormatAmount(CDec(reader("SalePrice2")))
                        End If
                    Case 2
                        If Not (reader("SalePrice3") Is DBNull.Value) Then
                            salePrice = AppUtilities.FormatAmount(CDec(reader("SalePrice3")))
                        End If
                    Case Else
                        If Not (reader("SalePrice") Is DBNull.Value) Then
                            salePrice = AppUtilities.FormatAmount(CDec(reader("SalePrice")))
                        End If
                End Select
                If Not (reader("MinSalePrice") Is DBNull.Value) Then
                    minSalePrice = reader("MinSalePrice").ToString
                End If
                If Not (reader("MRP") Is DBNull.Value) Then
                    mrp = reader("MRP").ToString
                End If
                ' When the serial row has no price for the category, the product price list may
                ' supply one, but only while DashboardForm.UseProductPriceList is on.
                If salePrice = String.Empty Then
                    If My.Forms.DashboardForm.UseProductPriceList = True Then
                        ' The returned array is read by position: entry 0 is used as MRP, entry 1
                        ' as minimum sale price, and entries 2, 3 and 4 as the prices for
                        ' categories 0, 1 and 2.
                        Dim productPrices() As String = BillingData.GetProductPrices(reader("ProductId").ToString)
                        ' The price list is used only when entry 2 is present. In that case it
                        ' replaces the serial row's MRP and minimum price, and clears them where
                        ' its own entries are empty.
                        If productPrices(2) <> String.Empty Then
                            If productPrices(0) <> String.Empty Then
                                mrp = productPrices(0)
                            Else
                                mrp = String.Empty
                            End If
                            If productPrices(1) <> String.Empty Then
                                minSalePrice = productPrices(1)
                            Else
                                minSalePrice = String.Empty
                            End If
                            ' The category mapping mirrors the serial columns. An empty entry 3 or
                            ' 4 leaves salePrice empty, which later routes pricing to the
                            ' ProductMaster columns.
                            Select Case _priceCategory
                                Case 0
                                    salePrice = productPrices(2)
                                Case 1
                                    salePrice = productPrices(3)
                                Case 2
                                    salePrice = productPrices(4)
                                Case Else
                                    salePrice = productPrices(2)
                            End Select
                        End If
                    End If
                End If
                ' A serial row with a NULL ProductId, or whose product is not found below, drops
                ' to the barcode lookup with the same typed code.
                If Not (reader("ProductId") Is DBNull.Value) Then
                    ' Only products with InternalProduct = 0 and Status = 1 qualify. A product
                    ' failing either test is treated as not found.
                    Dim productCommand As New SqlCeCommand("Select Id, ProductName, SalePrice, UoM, SaleDiscount, Description, SerialTracking, MinSalePrice, MRP, SalePrice2, SalePrice3, CessRate, IgstRate, SecondUnit from ProductMaster where InternalProduct = 0 and Status = 1 and Id = @ProductId", _sqlConnection)
                    ' The ProductId value is taken from the serial reader before that reader is
                    ' closed, because the same variable is then reused for the product query.
                    productCommand.Parameters.AddWithValue("@ProductId", reader("ProductId"))
                    reader.Close()
                    reader = productCommand.ExecuteReader()
                    If reader.Read Then
                        If Not (reader("ProductName") Is DBNull.Value) Then
                            ' Detached again here. A RemoveHandler for a handler that is not
                            ' attached has no effect, so this does no harm when the handler is
                            ' already off.
                            RemoveHandler ItemTextBox.TextChanged, AddressOf OnItemSearchTextChanged
                            ItemTextBox.Text = reader("ProductName").ToString
                        End If
                        ' The unit selection handler is detached while the unit list and text are
                        ' rewritten, so the programmatic change does not run it. It is attached
                        ' again right after the units are set.
                        RemoveHandler UomComboBox.SelectedIndexChanged, AddressOf UomComboBox_SelectedIndexChanged
                        ' With Defaults.ShowLogo set, the unit list is rebuilt from the product.
                        ' DataSource is cleared first because Items cannot be changed while the
                        ' box is bound; then the base unit is added and shown, and SecondUnit,
                        ' when present, is added as an alternative. Otherwise only the displayed
                        ' text changes.
                        If Defaults.ShowLogo Then
                            UomComboBox.DataSource = Nothing
                            UomComboBox.Items.Clear()
                            If Not (reader("UoM") Is DBNull.Value) Then
                                UomComboBox.Items.Add(reader("UoM").ToString)
                                UomComboBox.Text = reader("UoM").ToString
                            End If
                            If Not (reader("SecondUnit") Is DBNull.Value) Then
                                UomComboBox.Items.Add(reader("SecondUnit").ToString)
                            End If
                            ' IsUnitChanging is reset in both branches once the unit text has been
                            ' written.
                            IsUnitChanging = False
                        Else
                            If Not (reader("UoM") Is DBNull.Value) Then
                                UomComboBox.Text = reader("UoM").ToString
                            Else
                                UomComboBox.Text = ""
                            End If
                            IsUnitChanging = False
                        End If
                        AddHandler UomComboBox.SelectedIndexChanged, AddressOf UomComboBox_SelectedIndexChanged
                        ' productType comes from the product id and itemType from the product name
                        ' now in ItemTextBox. Together they decide whether the Apparel or Footwear
                        ' rate may replace the product's own tax rate.
                        Dim productType As String = BillingData.GetProductType(reader("Id").ToString)
                        Dim itemType As String = BillingData.GetProductTypeByName(ItemTextBox.Text)
                        Dim lineTotal As Decimal
                        ' An empty salePrice means neither the serial row nor the price list gave
                        ' a price, so the price comes from ProductMaster. Otherwise the prices
                        ' already found are converted in the Else branch further down.
                        If salePrice = String.Empty Then
                            ' The serial row's MRP is kept when the product has none.
                            If Not (reader("MRP") Is DBNull.Value) Then
                                mrp = reader("MRP").ToString
                            End If
                            If Not (reader("MinSalePrice") Is DBNull.Value) Then
                                ' Non GST and Bill of Supply invoices show prices as stored. For
                                ' other invoice types the stored price is treated as tax-inclusive
                                ' unless DashboardForm.SalePriceExcludesTax is set.
                                If TypeComboBox.SelectedItem.ToString = "Non GST" OrElse TypeComboBox.SelectedItem.ToString = "Bill of Supply" Then
                                    minSalePrice = AppUtilities.FormatAmount(CDec(reader("MinSalePrice")))
                                Else
                                    If My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                                        minSalePrice = AppUtilities.FormatAmount(CDec(reader("MinSalePrice")))
                                    Else
                                        ' Entry 2 of the rates returned for the product name is
                                        ' used as the rate text. An empty string means no rate,
                                        ' and the price is kept as stored.
                                        Dim rateText As String = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString())(2)
                                        ' The Apparel or Footwear rate replaces the product's rate
                                        ' only for items of type Product, and only when the
                                        ' matching price limit is set and the price is at or below
                                        ' it. For example, with a limit of 1000 a price of 800
                                        ' takes the Apparel rate, while 1200 keeps the product
                                        ' rate.
                                        If itemType = "Product" Then
                                            If productType = "Apparel" Then
                                                If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty AndAlso Convert.ToDouble(CDec(reader("MinSalePrice"))) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                                    rateText = My.Forms.DashboardForm.ApparelTaxRate
                                                End If
                                            ElseIf productType = "Footwear" Then
                                                If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty AndAlso Convert.ToDouble(CDec(reader("MinSalePrice"))) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                                    rateText = My.Forms.DashboardForm.FootwearTaxRate
                                                End If
                                            End If
                                        End If
                                        If rateText <> "" Then
                                            ' Removes tax from an inclusive price by dividing by
                                            ' one plus the rate fraction. With rate 18 and price
                                            ' 118 the divisor is 1.18 and the result is 100.00.
                                            ' The quotient is rounded to two decimals by the
                                            ' "0.00" format before FormatAmount.
                                            Dim divisor As Decimal = (CDec(rateText) / 100)
                                            divisor = divisor + 1
                                            divisor = CDec(reader("MinSalePrice")) / divisor
                                            minSalePrice = AppUtilities.FormatAmount(CDec(Format(divisor, "0.00")))
                                        Else
                                            minSalePrice = AppUtilities.FormatAmount(CDec(reader("MinSalePrice")))
                                        End If
                                    End If
                                End If
                            End If
                            ' The sale price comes from the product's own columns, chosen by
                            ' _priceCategory as for the serial row. The rate used for the net
                            ' price is kept in taxRate, which later fills ItemTaxComboBox on GST
                            ' invoices.
                            Select Case _priceCategory
                                Case 0
                                    If Not (reader("SalePrice") Is DBNull.Value) Then
                                        If TypeComboBox.SelectedItem.ToString = "Non GST" OrElse TypeComboBox.SelectedItem.ToString = "Bill of Supply" Then
                                            SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(reader("SalePrice")))
                                        Else
                                            If My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                                                ' Here stored prices already exclude tax, so the
                                                ' value is shown as stored and only the rate is
                                                ' looked up for taxRate.
                                                SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(reader("SalePrice")))
                                                taxRate = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString())(2)
                                            Else
                                                Dim rateText As String = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString())(2)
                                                If itemType = "Product" Then
                                                    If productType = "Apparel" Then
                                                        If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty AndAlso Convert.ToDouble(CDec(reader("SalePrice"))) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                                            rateText = My.Forms.DashboardForm.ApparelTaxRate
                                                        End If
                                                    ElseIf productType = "Footwear" Then
                                                        If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty AndAlso Convert.ToDouble(CDec(reader("SalePrice"))) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                                            rateText = My.Forms.DashboardForm.FootwearTaxRate
                                                        End If
                                                    End If
                                                End If
                                                ' taxRate records the rate actually applied,
                                                ' including an Apparel or Footwear override. It is
                                                ' set even when the rate text is empty.
                                                taxRate = rateText
                                                If rateText <> "" Then
                                                    Dim divisor As Decimal = (CDec(rateText) / 100)
                                                    divisor = divisor + 1
                                                    ' For example, with rate 5 and SalePrice 1050 the
                                                    ' divisor is 1.05 and the box shows 1000.00.
                                                    divisor = CDec(reader("SalePrice")) / divisor
                                                    SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(Format(divisor, "0.00")))
                                                Else
                                                    SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(reader("SalePrice")))
                                                End If
                                            End If
                                        End If
                                    End If
                                ' Category 1 repeats the same rules on SalePrice2, including the
                                ' Apparel and Footwear limit checks against that price.
                                Case 1
                                    If Not (reader("SalePrice2") Is DBNull.Value) Then
                                        If TypeComboBox.SelectedItem.ToString = "Non GST" OrElse TypeComboBox.SelectedItem.ToString = "Bill of Supply" Then
                                            SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(reader("SalePrice2")))
                                        Else
                                            If My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                                                SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(reader("SalePrice2")))
                                                taxRate = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString())(2)
                                            Else
                                                Dim rateText As String = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString())(2)
                                                If itemType = "Product" Then
                                                    If productType = "Apparel" Then
                                                        If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty AndAlso Convert.ToDouble(CDec(reader("SalePrice2"))) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                                            rateText = My.Forms.DashboardForm.ApparelTaxRate
                                                        End If
                                                    ElseIf productType = "Footwear" Then
                                                        If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty AndAlso Convert.ToDouble(CDec(reader("SalePrice2"))) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                                            rateText = My.Forms.DashboardForm.FootwearTaxRate
                                                        End If
                                                    End If
                                                End If
                                                taxRate = rateText
                                                If rateText <> "" Then
                                                    Dim divisor As Decimal = (CDec(rateText) / 100)
                                                    divisor = divisor + 1
                                                    divisor = CDec(reader("SalePrice2")) / divisor
                                                    SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(Format(divisor, "0.00")))
                                                Else
                                                    SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(reader("SalePrice2")))
                                                End If
                                            End If
                                        End If
                                    ElseIf TypeComboBox.SelectedItem.ToString = "GST" Then
                                        taxRate = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString())(2)
                                    End If
                                ' Category 2 applies the same rules to SalePrice3.
                                Case 2
                                    If Not (reader("SalePrice3") Is DBNull.Value) Then
                                        If TypeComboBox.SelectedItem.ToString = "Non GST" OrElse TypeComboBox.SelectedItem.ToString = "Bill of Supply" Then
                                            SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(reader("SalePrice3")))
                                        Else
                                            If My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                                                SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(reader("SalePrice3")))
                                                taxRate = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString())(2)
                                            Else
                                                Dim rateText As String = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString())(2)
                                                If itemType = "Product" Then
                                                    If productType = "Apparel" Then
                                                        If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty AndAlso Convert.ToDouble(CDec(reader("SalePrice3"))) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                                            rateText = My.Forms.DashboardForm.ApparelTaxRate
                                                        End If
                                                    ElseIf productType = "Footwear" Then
                                                        If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty AndAlso Convert.ToDouble(CDec(reader("SalePrice3"))) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                                            rateText = My.Forms.DashboardForm.FootwearTaxRate
                                                        End If
                                                    End If
                                                End If
                                                taxRate = rateText
                                                If rateText <> "" Then
                                                    Dim divisor As Decimal = (CDec(rateText) / 100)
                                                    divisor = divisor + 1
                                                    divisor = CDec(reader("SalePrice3")) / divisor
                                                    SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(Format(divisor, "0.00")))
                                                Else
                                                    SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(reader("SalePrice3")))
                                                End If
                                            End If
                                        End If
                                    ElseIf TypeComboBox.SelectedItem.ToString = "GST" Then
                                        taxRate = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString())(2)
                                    End If

                                ' Any category other than 0, 1 or 2 prices from SalePrice, exactly
                                ' as category 0 does.
                                Case Else
                                    If Not (reader("SalePrice") Is DBNull.Value) Then
                                        If TypeComboBox.SelectedItem.ToString = "Non GST" OrElse TypeComboBox.SelectedItem.ToString = "Bill of Supply" Then
                                            SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(reader("SalePrice")))
                                        Else
                                            If My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                                                SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(reader("SalePrice")))
                                                taxRate = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString())(2)
                                            Else
                                                Dim rateText As String = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString())(2)
                                                If itemType = "Product" Then
                                                    If productType = "Apparel" Then
                                                        If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty AndAlso Convert.ToDouble(CDec(reader("SalePrice"))) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                                            rateText = My.Forms.DashboardForm.ApparelTaxRate
                                                        End If
                                                    ElseIf productType = "Footwear" Then
                                                        If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty AndAlso Convert.ToDouble(CDec(reader("SalePrice"))) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                                            rateText = My.Forms.DashboardForm.FootwearTaxRate
                                                        End If

                                                    End If
                                                End If
                                                taxRate = rateText
                                                If rateText <> "" Then
                                                    Dim divisor As Decimal = (CDec(rateText) / 100)
                                                    divisor = divisor + 1
                                                    divisor = CDec(reader("SalePrice")) / divisor
                                                    SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(Format(divisor, "0.00")))
                                                Else
                                                    SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(reader("SalePrice")))
                                                End If
                                            End If
                                        End If
                                    End If
                            End Select
                        Else
                            ' Here salePrice came from the serial row or the price list. It and
                            ' minSalePrice, which may still be raw text, are brought to the same
                            ' net-of-tax form as the ProductMaster prices above. Val reads the
                            ' leading number of the text.
                            If minSalePrice <> String.Empty Then
                                If TypeComboBox.SelectedItem.ToString = "Non GST" OrElse TypeComboBox.SelectedItem.ToString = "Bill of Supply" Then
                                    minSalePrice = AppUtilities.FormatAmount(CDec(Val(minSalePrice)))
                                Else
                                    If My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                                        minSalePrice = AppUtilities.FormatAmount(CDec(Val(minSalePrice)))
                                    Else
                                        ' The Apparel and Footwear checks below compare the
                                        ' minimum price itself against the limits, not the sale
                                        ' price.
                                        Dim rateText As String = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString())(2)
                                        If itemType = "Product" Then
                                            If productType = "Apparel" Then
                                                If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty AndAlso Convert.ToDouble(CDec(minSalePrice)) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                                    rateText = My.Forms.DashboardForm.ApparelTaxRate
                                                End If
                                            ElseIf productType = "Footwear" Then
                                                If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty AndAlso Convert.ToDouble(CDec(minSalePrice)) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                                    rateText = My.Forms.DashboardForm.FootwearTaxRate
                                                End If
                                            End If
                                        End If
                                        If rateText <> "" Then
                                            Dim divisor As Decimal = (CDec(rateText) / 100)
                                            divisor = divisor + 1
                                            divisor = CDec(Val(minSalePrice)) / divisor
                                            minSalePrice = AppUtilities.FormatAmount(CDec(Format(divisor, "0.00")))
                                        Else
                                            minSalePrice = AppUtilities.FormatAmount(CDec(minSalePrice))
                                        End If
                                    End If
                                End If
                            End If
                            ' On Non GST and Bill of Supply invoices the found price goes to
                            ' SalePriceTextBox with formatting only.
                            If TypeComboBox.SelectedItem.ToString = "Non GST" OrElse TypeComboBox.SelectedItem.ToString = "Bill of Supply" Then
                                SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(salePrice))
                            Else
                                If My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                                    ' The price already excludes tax, so it is only reformatted
                                    ' here and shown by the assignment after this block.
                                    salePrice = AppUtilities.FormatAmount(CDec(salePrice))
                                    taxRate = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString())(2)
                                Else
                                    ' The limit checks use the serial or price-list price, so the
                                    ' same product can take a different rate depending on the
                                    ' price found for the scanned unit.
                                    Dim rateText As String = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString())(2)
                                    If itemType = "Product" Then
                                        If productType = "Apparel" Then
                                            If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty AndAlso Convert.ToDouble(CDec(salePrice)) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                                rateText = My.Forms.DashboardForm.ApparelTaxRate
                                            End If
                                        ElseIf productType = "Footwear" Then
                                            If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty AndAlso Convert.ToDouble(CDec(salePrice)) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                                rateText = My.Forms.DashboardForm.FootwearTaxRate
                                            End If
                                        End If
                                    End If
                                    taxRate = rateText
                                    If rateText <> "" Then
                                        Dim divisor As Decimal = (CDec(rateText) / 100)
                                        divisor = divisor + 1
                                        divisor = CDec(salePrice) / divisor
                                        ' For example, a serial price of 590 with rate 18 becomes
                                        ' 590 / 1.18 = 500.00.
                                        salePrice = AppUtilities.FormatAmount(CDec(Format(divisor, "0.00")))
                                    Else
                                        salePrice = AppUtilities.FormatAmount(CDec(salePrice))
                                    End If
                                End If
                                ' Both the tax-inclusive and the tax-exclusive case reach the
                                ' price box through this line.
                                SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(salePrice))
                            End If
                        End If
                        ' SaleDiscount is applied as a percentage by the line total below. A NULL
                        ' clears the box, so no discount is taken.
                        If Not (reader("SaleDiscount") Is DBNull.Value) Then
                            ProductDiscountTextBox.Text = AppUtilities.FormatAmount(CDec(reader("SaleDiscount")))
                        Else
                            ProductDiscountTextBox.Text = ""
                        End If
                        If Not (reader("Description") Is DBNull.Value) Then
                            ProductDescriptionTextBox.Text = reader("Description").ToString
                        Else
                            ProductDescriptionTextBox.Text = ""
                        End If
                        ' IMEI numbers from the serial row go into the description only when the
                        ' serial label setting is "Serial No" and
                        ' DashboardForm.ImeiTrackingEnabled is on.
                        If Defaults.SerialLabel = "Serial No" Then
                            If My.Forms.DashboardForm.ImeiTrackingEnabled = True Then
                                ' With no product description the IMEI lines make up the whole
                                ' text, with the second on a new line. With a description, each
                                ' IMEI is appended on its own line below it.
                                If ProductDescriptionTextBox.Text = "" Then
                                    If imei1 <> String.Empty Then
                                        ProductDescriptionTextBox.Text = "IMEI : " & imei1
                                    End If
                                    If imei2 <> String.Empty Then
                                        If imei1 <> String.Empty Then
                                            ProductDescriptionTextBox.Text = ProductDescriptionTextBox.Text & Environment.NewLine & "IMEI : " & imei2
                                        Else
                                            ProductDescriptionTextBox.Text = "IMEI : " & imei2
                                        End If
                                    End If
                                Else
                                    If imei1 <> String.Empty Then
                                        ProductDescriptionTextBox.Text = ProductDescriptionTextBox.Text & Environment.NewLine & "IMEI : " & imei1
                                    End If
                                    If imei2 <> String.Empty Then
                                        ProductDescriptionTextBox.Text = ProductDescriptionTextBox.Text & Environment.NewLine & "IMEI : " & imei2
                                    End If
                                End If
                            End If
                        End If
                        ' Only the serial path writes SerialNoTextBox; the barcode path leaves it
                        ' untouched.
                        SerialNoTextBox.Text = serialNo
                        ' A blank quantity becomes 1, so a scan produces a priced line without
                        ' typing.
                        If Trim(QuantityTextBox.Text) = "" Then
                            QuantityTextBox.Text = "1"
                        End If
                        lineTotal = 0
                        ' The line total is quantity times net sale price, less the percentage
                        ' discount. Quantity 2, price 50.00 and discount 10 give 100 minus 10 =
                        ' 90. A quantity of 0 or less, including text that Val reads as 0, gives a
                        ' total of 0.
                        If Val(QuantityTextBox.Text) <= 0 Then
                            TotalPriceTextBox.Text = AppUtilities.FormatAmount(lineTotal)
                        Else
                            lineTotal = CDec(Val(QuantityTextBox.Text) * Val(SalePriceTextBox.Text))
                            Dim discountAmount As Decimal = 0
                            If Val(ProductDiscountTextBox.Text) > 0 Then
                                ' The discount is worked out in Double, because Val returns
                                ' Double, and converted back to Decimal before it is subtracted.
                                discountAmount = CDec(Convert.ToDouble(lineTotal) * Val(ProductDiscountTextBox.Text) / 100)
                            End If
                            lineTotal = lineTotal - discountAmount
                            TotalPriceTextBox.Text = AppUtilities.FormatAmount(Decimal.Round(lineTotal, 2))
                            TotalPriceTextBox.Text = AppUtilities.FormatAmount(lineTotal)
                        End If
                        ' The cess rate is copied only when DashboardForm.GstCessEnabled is on,
                        ' the invoice type is GST and the product has a CessRate.
                        If My.Forms.DashboardForm.GstCessEnabled = True Then
                            If TypeComboBox.SelectedItem.ToString = "GST" Then
                                If Not (reader("CessRate") Is DBNull.Value) Then
                                    CessComboBox.Text = Val(reader("CessRate"))
                                End If
                            End If
                        End If
                        ' On GST invoices the tax box shows taxRate. An empty taxRate reads as 0
                        ' through Val and shows a zero rate.
                        If TypeComboBox.SelectedItem.ToString = "GST" Then
                            ItemTaxComboBox.Text = AppUtilities.FormatAmount(CDec(Val(taxRate)))
                        End If
                        ' Focus moves to the unit box so the user can change the unit next.
                        UomComboBox.Focus()
                        ' Re-attached only after ItemTextBox holds the product name, so writing
                        ' the name does not start a search.
                        AddHandler ItemTextBox.TextChanged, AddressOf OnItemSearchTextChanged
                        ' A whole-number MRP is shown without decimals: "250.00" shows as 250. For
                        ' "249.50", Val gives 249.5 but CInt gives 250, so the text is shown as
                        ' given.
                        If mrp <> String.Empty Then
                            If Val(mrp) = CInt(mrp) Then
                                MrpTextBox.Text = CInt(mrp)
                            Else
                                MrpTextBox.Text = mrp
                            End If
                        Else
                            MrpTextBox.Text = mrp
                        End If
                        ' _minSalePriceText keeps the minimum price worked out above: net of tax
                        ' where a conversion ran, otherwise the raw or price-list text.
                        _minSalePriceText = minSalePrice
                        ' Passes the product id with the source "STOCK SERIALS" and the serial row
                        ' id, along with MRP, minimum price, the chosen unit and a quantity of
                        ' "1".
                        ShowProductInfo(reader("Id").ToString, "STOCK SERIALS", stockSerialId, mrp, minSalePrice, Trim(UomComboBox.Text), "1")
                        ' Clearing the code box readies it for the next scan.
                        CodeTextBox.Text = ""
                        reader.Close()
                        _sqlConnection.Close()
                        ' The Exit Sub below leaves through the Finally and skips the AutoAddItem
                        ' check after the Try, so on this path AddButton is pressed only here.
                        If My.Forms.DashboardForm.AutoAddItem = True Then
                            AddButton.PerformClick()
                        End If
                        Exit Sub
                    End If
                End If
            End If
            ' Reached when no serial row matched, its ProductId was NULL, or its product is not
            ' active. The barcode table is tried next.
            reader.Close()
            ' Unlike the serial search, this is an exact match on BarcodeId. TOP 1 with ORDER BY
            ' ID DESC takes the row with the highest ID when a barcode was saved more than once.
            Dim barcodeCommand As New SqlCeCommand("Select TOP 1 ProductId from BarcodeAutoSaved where BarcodeId = @SearchWord ORDER BY ID DESC", _sqlConnection)
            barcodeCommand.Parameters.AddWithValue("@SearchWord", Trim(CodeTextBox.Text))
            reader = barcodeCommand.ExecuteReader()
            If reader.Read Then
                If Not (reader("ProductId") Is DBNull.Value) Then
                    ' Same product query as the serial path, but here every price, MRP and minimum
                    ' price comes from ProductMaster because no serial row is involved.
                    Dim productCommand As New SqlCeCommand("Select Id, ProductName, SalePrice, UoM, SaleDiscount, Description, SerialTracking, MinSalePrice, MRP, SalePrice2, SalePrice3, CessRate, IgstRate, SecondUnit from ProductMaster where InternalProduct = 0 and Status = 1 and Id = @ProductId", _sqlConnection)
                    productCommand.Parameters.AddWithValue("@ProductId", reader("ProductId"))
                    reader.Close()
                    reader = productCommand.ExecuteReader()
                    If reader.Read Then
                        If Not (reader("ProductName") Is DBNull.Value) Then
                            ' As on the serial path, the search handler is kept detached while the
                            ' product name is written.
                            RemoveHandler ItemTextBox.TextChanged, AddressOf OnItemSearchTextChanged
                            ItemTextBox.Text = reader("ProductName").ToString
                        End If
                        ' The unit handling repeats the serial path: the selection handler is off
                        ' while the list or text is set.
                        RemoveHandler UomComboBox.SelectedIndexChanged, AddressOf UomComboBox_SelectedIndexChanged
                        If Defaults.ShowLogo Then
                            UomComboBox.DataSource = Nothing
                            UomComboBox.Items.Clear()
                            If Not (reader("UoM") Is DBNull.Value) Then
                                UomComboBox.Items.Add(reader("UoM").ToString)
                                UomComboBox.Text = reader("UoM").ToString
                            End If
                            If Not (reader("SecondUnit") Is DBNull.Value) Then
                                UomComboBox.Items.Add(reader("SecondUnit").ToString)
                            End If
                            IsUnitChanging = False
                        Else
                            If Not (reader("UoM") Is DBNull.Value) Then
                                UomComboBox.Text = reader("UoM").ToString
                            Else
                                UomComboBox.Text = ""
                            End If
                            IsUnitChanging = False
                        End If
                        AddHandler UomComboBox.SelectedIndexChanged, AddressOf UomComboBox_SelectedIndexChanged
                        ' mrp is still empty at this point on this path, so a NULL product MRP
                        ' leaves the MRP box empty.
                        If Not (reader("MRP") Is DBNull.Value) Then
                            mrp = reader("MRP").ToString
                        End If
                        ' The product type and item type decide the Apparel and Footwear overrides
                        ' here as well.
                        Dim productType As String = BillingData.GetProductType(reader("Id").ToString)
                        Dim itemType As String = BillingData.GetProductTypeByName(ItemTextBox.Text)
                        Dim lineTotal As Decimal
                        ' The minimum price is converted to net of tax under the same rules as on
                        ' the serial path.
                        If Not (reader("MinSalePrice") Is DBNull.Value) Then
                            If TypeComboBox.SelectedItem.ToString = "Non GST" OrElse TypeComboBox.SelectedItem.ToString = "Bill of Supply" Then
                                minSalePrice = AppUtilities.FormatAmount(CDec(reader("MinSalePrice")))
                            Else
                                If My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                                    minSalePrice = AppUtilities.FormatAmount(CDec(reader("MinSalePrice")))
                                Else
                                    Dim rateText As String = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString())(2)
                                    If itemType = "Product" Then
                                        If productType = "Apparel" Then
                                            If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty AndAlso Convert.ToDouble(CDec(reader("MinSalePrice"))) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                                rateText = My.Forms.DashboardForm.ApparelTaxRate
                                            End If
                                        ElseIf productType = "Footwear" Then
                                            If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty AndAlso Convert.ToDouble(CDec(reader("MinSalePrice"))) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                                rateText = My.Forms.DashboardForm.FootwearTaxRate
                                            End If
                                        End If
                                    End If
                                    If rateText <> "" Then
                                        Dim divisor As Decimal = (CDec(rateText) / 100)
                                        divisor = divisor + 1
                                        divisor = CDec(reader("MinSalePrice")) / divisor
                                        minSalePrice = AppUtilities.FormatAmount(CDec(Format(divisor, "0.00")))
                                    Else
                                        minSalePrice = AppUtilities.FormatAmount(CDec(reader("MinSalePrice")))
                                    End If
                                End If
                            End If
                        End If
                        ' The sale price is chosen by category from ProductMaster, with the same
                        ' tax back-out and taxRate recording as above.
                        Select Case _priceCategory
                            Case 0
                                If Not (reader("SalePrice") Is DBNull.Value) Then
                                    If TypeComboBox.SelectedItem.ToString = "Non GST" OrElse TypeComboBox.SelectedItem.ToString = "Bill of Supply" Then
                                        SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(reader("SalePrice")))
                                    Else
                                        If My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                                            SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(reader("SalePrice")))
                                            taxRate = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString())(2)
                                        Else
                                            Dim rateText As String = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString())(2)
                                            If itemType = "Product" Then
                                                If productType = "Apparel" Then
                                                    If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty AndAlso Convert.ToDouble(CDec(reader("SalePrice"))) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                                        rateText = My.Forms.DashboardForm.ApparelTaxRate
                                                    End If
                                                ElseIf productType = "Footwear" Then
                                                    If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty AndAlso Convert.ToDouble(CDec(reader("SalePrice"))) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                                        rateText = My.Forms.DashboardForm.FootwearTaxRate
                                                    End If
                                                End If
                                            End If
                                            taxRate = rateText
                                            If rateText <> "" Then
                                                Dim divisor As Decimal = (CDec(rateText) / 100)
                                                divisor = divisor + 1
                                                divisor = CDec(reader("SalePrice")) / divisor
                                                SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(Format(divisor, "0.00")))
                                            Else
                                                SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(reader("SalePrice")))
                                            End If
                                        End If
                                    End If
                                End If
                            Case 1
                                If Not (reader("SalePrice2") Is DBNull.Value) Then
                                    If TypeComboBox.SelectedItem.ToString = "Non GST" OrElse TypeComboBox.SelectedItem.ToString = "Bill of Supply" Then
                                        SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(reader("SalePrice2")))
                                    Else
                                        If My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                                            SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(reader("SalePrice2")))
                                            taxRate = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString())(2)
                                        Else
                                            Dim rateText As String = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString())(2)
                                            If itemType = "Product" Then
                                                If productType = "Apparel" Then
                                                    If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty AndAlso Convert.ToDouble(CDec(reader("SalePrice2"))) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                                        rateText = My.Forms.DashboardForm.ApparelTaxRate
                                                    End If
                                                ElseIf productType = "Footwear" Then
                                                    If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty AndAlso Convert.ToDouble(CDec(reader("SalePrice2"))) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                                        rateText = My.Forms.DashboardForm.FootwearTaxRate
                                                    End If
                                                End If
                                            End If
                                            taxRate = rateText
                                            If rateText <> "" Then
                                                Dim divisor As Decimal = (CDec(rateText) / 100)
                                                divisor = divisor + 1
                                                divisor = CDec(reader("SalePrice2")) / divisor
                                                SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(Format(divisor, "0.00")))
                                            Else
                                                SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(reader("SalePrice2")))
                                            End If
                                        End If
                                    End If
                                Else
                                    If TypeComboBox.SelectedItem.ToString = "GST" Then
                                        taxRate = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString())(2)
                                    End If
                                End If
                            Case 2
                                If Not (reader("SalePrice3") Is DBNull.Value) Then
                                    If TypeComboBox.SelectedItem.ToString = "Non GST" OrElse TypeComboBox.SelectedItem.ToString = "Bill of Supply" Then
                                        SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(reader("SalePrice3")))
                                    Else
                                        If My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                                            SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(reader("SalePrice3")))
                                            taxRate = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString())(2)
                                        Else
                                            Dim rateText As String = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString())(2)
                                            If itemType = "Product" Then
                                                If productType = "Apparel" Then
                                                    If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty AndAlso Convert.ToDouble(CDec(reader("SalePrice3"))) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                                        rateText = My.Forms.DashboardForm.ApparelTaxRate
                                                    End If
                                                ElseIf productType = "Footwear" Then
                                                    If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty AndAlso Convert.ToDouble(CDec(reader("SalePrice3"))) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                                        rateText = My.Forms.DashboardForm.FootwearTaxRate
                                                    End If
                                                End If
                                            End If
                                            taxRate = rateText
                                            If rateText <> "" Then
                                                Dim divisor As Decimal = (CDec(rateText) / 100)
                                                divisor = divisor + 1
                                                divisor = CDec(reader("SalePrice3")) / divisor
                                                SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(Format(divisor, "0.00")))
                                            Else
                                                SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(reader("SalePrice3")))
                                            End If
                                        End If
                                    End If
                                Else
                                    If TypeComboBox.SelectedItem.ToString = "GST" Then
                                        taxRate = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString())(2)
                                    End If
                                End If

                            ' Other category values price from SalePrice.
                            Case Else
                                If Not (reader("SalePrice") Is DBNull.Value) Then
                                    If TypeComboBox.SelectedItem.ToString = "Non GST" OrElse TypeComboBox.SelectedItem.ToString = "Bill of Supply" Then
                                        SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(reader("SalePrice")))
                                    Else
                                        If My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                                            SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(reader("SalePrice")))
                                            taxRate = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString())(2)
                                        Else
                                            Dim rateText As String = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString())(2)
                                            If itemType = "Product" Then
                                                If productType = "Apparel" Then
                                                    If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty AndAlso Convert.ToDouble(CDec(reader("SalePrice"))) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                                        rateText = My.Forms.DashboardForm.ApparelTaxRate
                                                    End If
                                                ElseIf productType = "Footwear" Then
                                                    If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty AndAlso Convert.ToDouble(CDec(reader("SalePrice"))) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                                        rateText = My.Forms.DashboardForm.FootwearTaxRate
                                                    End If
                                                End If
                                            End If
                                            taxRate = rateText
                                            If rateText <> "" Then
                                                Dim divisor As Decimal = (CDec(rateText) / 100)
                                                divisor = divisor + 1
                                                divisor = CDec(reader("SalePrice")) / divisor
                                                SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(Format(divisor, "0.00")))
                                            Else
                                                SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(reader("SalePrice")))
                                            End If
                                        End If
                                    End If
                                End If
                        End Select
                        ' The discount and description are filled as on the serial path, without
                        ' IMEI lines, since no serial row exists.
                        If Not (reader("SaleDiscount") Is DBNull.Value) Then
                            ProductDiscountTextBox.Text = AppUtilities.FormatAmount(CDec(reader("SaleDiscount")))
                        Else
                            ProductDiscountTextBox.Text = ""
                        End If
                        If Not (reader("Description") Is DBNull.Value) Then
                            ProductDescriptionTextBox.Text = reader("Description").ToString
                        Else
                            ProductDescriptionTextBox.Text = ""
                        End If

                        ' A blank quantity defaults to 1 here too.
                        If Trim(QuantityTextBox.Text) = "" Then
                            QuantityTextBox.Text = "1"
                        End If
                        lineTotal = 0
                        ' Same line total rule: quantity times price, less the percentage
                        ' discount, and 0 for a non-positive quantity.
                        If Val(QuantityTextBox.Text) <= 0 Then
                            TotalPriceTextBox.Text = AppUtilities.FormatAmount(lineTotal)
                        Else
                            lineTotal = CDec(Val(QuantityTextBox.Text) * Val(SalePriceTextBox.Text))
                            Dim discountAmount As Decimal = 0
                            If Val(ProductDiscountTextBox.Text) > 0 Then
                                discountAmount = CDec(Convert.ToDouble(lineTotal) * Val(ProductDiscountTextBox.Text) / 100)
                            End If
                            lineTotal = lineTotal - discountAmount
                            TotalPriceTextBox.Text = AppUtilities.FormatAmount(Decimal.Round(lineTotal, 2))
                            TotalPriceTextBox.Text = AppUtilities.FormatAmount(lineTotal)
                        End If
                        ' The cess rate needs the cess setting, a GST invoice and a non-NULL
                        ' CessRate.
                        If My.Forms.DashboardForm.GstCessEnabled = True Then
                            If TypeComboBox.SelectedItem.ToString = "GST" Then
                                If Not (reader("CessRate") Is DBNull.Value) Then
                                    CessComboBox.Text = Val(reader("CessRate"))
                                End If
                            End If
                        End If
                        If TypeComboBox.SelectedItem.ToString = "GST" Then
                            ItemTaxComboBox.Text = AppUtilities.FormatAmount(CDec(Val(taxRate)))
                        End If
                        ' The code box is cleared here as well, but on this path the search
                        ' handler is re-attached only by the Finally.
                        UomComboBox.Focus()
                        CodeTextBox.Text = ""
                        ' The whole-number MRP display follows the same rule as on the serial
                        ' path.
                        If mrp <> String.Empty Then
                            If Val(mrp) = CInt(mrp) Then
                                MrpTextBox.Text = CInt(mrp)
                            Else
                                MrpTextBox.Text = mrp
                            End If
                        Else
                            MrpTextBox.Text = mrp
                        End If
                        _minSalePriceText = minSalePrice
                        ' The source is "PRODUCT MASTER" with an empty serial id, because the line
                        ' is not tied to a stock serial.
                        ShowProductInfo(reader("Id").ToString, "PRODUCT MASTER", String.Empty, mrp, minSalePrice, Trim(UomComboBox.Text), "1")
                    End If
                End If
            Else
                ' With no BarcodeAutoSaved row nothing is filled, and the method exits without
                ' pressing AddButton.
                reader.Close()
                _sqlConnection.Close()
                AddHandler ItemTextBox.TextChanged, AddressOf OnItemSearchTextChanged
                Exit Sub
            End If
            Finally
            ' Runs on every exit, whether normal, through Exit Sub or through an exception.
            ' Readers and the connection closed on earlier paths are closed again here.
            If reader IsNot Nothing Then reader.Close()
            _sqlConnection.Close()
            ' Removing before adding leaves a single attachment whether or not an earlier line
            ' re-attached the handler.
            RemoveHandler ItemTextBox.TextChanged, AddressOf OnItemSearchTextChanged
            AddHandler ItemTextBox.TextChanged, AddressOf OnItemSearchTextChanged
            End Try
            ' Reached only on the barcode path after a BarcodeAutoSaved row was read, since every
            ' other path leaves with Exit Sub. An exception skips this after the Finally runs.
            If My.Forms.DashboardForm.AutoAddItem = True Then
                AddButton.PerformClick()
            End If
            Exit Sub
        End If
    End Sub

End Class
