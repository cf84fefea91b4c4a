' Turns the code typed or scanned into CodeTextBox into a filled item line on the delivery note. A
' StockSerials prefix match is tried first, then an exact BarcodeAutoSaved match, and either route
' ends in a ProductMaster read that supplies the name, units, prices, discount, description and
' cess. On GST lines whose stored prices include tax, each price is divided back to a base price,
' with a lower configured rate for cheap Apparel and Footwear products. The method shares one
' _connection and reads _priceLevel, TypeComboBox and DashboardForm settings, while writing the
' item controls, _barcodeText, _isBaseSaved and the serial-selection fields. Change handlers on
' ItemTextBox and UnitComboBox are detached while fields are written, and the Finally block leaves
' the product-search handler attached once and the connection closed.
Imports System.Data.SqlServerCe

Partial Public Class DeliveryNoteForm
    Inherits Form

    ''' <summary>
    ''' Fills the item line from the code in CodeTextBox. Stock serials are tried first by prefix,
    ''' then BarcodeAutoSaved by exact match. A blank or all-space code returns before any field is
    ''' cleared or the connection is opened.
    ''' </summary>
    Private Sub SearchSerialOrBarcode()
        If Trim(CodeTextBox.Text) = "" Then Return
        ' Detached so that ClearItemInputs and the product name written later do not start a
        ' product search while the item is being loaded. Each exit from the Try passes through the
        ' Finally block, whose remove-then-add leaves exactly one subscription whichever path ran.
        RemoveHandler ItemTextBox.TextChanged, AddressOf OnProductSearchTextChanged
        ' Both flags are raised before ClearItemInputs and every field write below, and nothing in
        ' this method lowers them again, so they are still set when it returns.
        _isEditing = True
        _isLoadingItem = True
        ' Runs before the connection is opened and before any lookup, so each scan starts from the
        ' state ClearItemInputs gives, whatever the previous line held.
        ClearItemInputs()
        ' The connection is opened just outside the Try. From the Try onwards every exit reaches
        ' the Finally block, which closes it again even after the early closes on the return
        ' paths.
        _connection.Open()
        ' Starting at Nothing lets the Finally block skip the Close when an exception is thrown
        ' before the first ExecuteReader has returned a reader.
        Dim reader As SqlCeDataReader = Nothing
        ' There is no Catch. A failed query, a CDec on non-numeric text or an empty TypeComboBox
        ' selection propagates to the caller once the Finally block has closed the reader and
        ' connection and re-attached the handler.
        Try
        ' SerialNo is matched with LIKE and a trailing %, so "AB1" also counts "AB10" and "AB11".
        ' A count above 1 means the scan is ambiguous and the user must choose.
        Dim query As String = "Select Count(ProductId) as Expr1 from StockSerials where SerialNo like @SearchWord and Deleted = 0 and (AccountType = 'PURCHASE' or AccountType = 'STOCK ADJUSTMENT CREDIT') and (Not AccountType = 'STOCK ADJUSTMENT DEBIT' OR Not AccountType = 'PURCHASE RETURN')"
        Dim command As New SqlCeCommand(query, _connection)
        ' Trim removes spaces around the code before the % is appended, so " AB1 " searches for
        ' "AB1%". Any % or _ inside the scanned code itself is also read by LIKE as a wildcard.
        command.Parameters.AddWithValue("@SearchWord", Trim(CodeTextBox.Text) & "%")
        ' First of up to three readers on this one connection. Each is closed before the next
        ' command is executed.
        reader = command.ExecuteReader
        ' A COUNT query returns a single row, so Read is normally true and the count value, not
        ' the presence of a row, decides which route the scan takes.
        If reader.Read Then
            If Not reader("Expr1") Is System.DBNull.Value Then
                ' Only counts of 2 or more open the selection dialog. With a count of 1 the single
                ' serial is used, and with 0 the next query reads nothing and the barcode lookup
                ' runs.
                If CInt(reader("Expr1").ToString) > 1 Then
                    ' The trimmed prefix and the flag are both set before Show is called, so they
                    ' are already in place when Show raises the selection form's Load event.
                    _serialSearchText = Trim(CodeTextBox.Text)
                    _showSerialSelection = True
                    ' Hands the ambiguous prefix, kept in _serialSearchText, to the dialog. This
                    ' method stops here and fills nothing itself.
                    My.Forms.SelectItemForm.Show(Me)
                    ' Show does not wait for the dialog to close, so the reader and connection are
                    ' released here before returning. The Finally block then closes them a second
                    ' time.
                    reader.Close()
                    _connection.Close()
                    ' Re-attached here, then removed and added once more by the Finally block, so
                    ' the form ends with a single subscription.
                    AddHandler ItemTextBox.TextChanged, AddressOf OnProductSearchTextChanged
                    Return
                End If
            End If
        Else
            ' Reached only if the count query returned no row. The method returns with the fields
            ' as ClearItemInputs left them and the MRP box and _barcodeText untouched.
            reader.Close()
            _connection.Close()
            AddHandler ItemTextBox.TextChanged, AddressOf OnProductSearchTextChanged
            Return
        End If
        ' The count reader is closed before the row query below, which repeats the same filter to
        ' fetch the serial itself.
        reader.Close()
        ' An empty string means "not found yet" for each of these. Later steps test against
        ' String.Empty rather than Nothing.
        Dim stockSerialId As String = String.Empty
        Dim salePrice As String = String.Empty
        Dim serialNo As String = String.Empty
        Dim minSalePrice As String = String.Empty
        Dim mrp As String = String.Empty
        Dim forTaxCalculation As String = String.Empty
        ' Reached with a count of 0 or 1, or a null count. So at most one serial matches, and
        ' reading only the first row cannot pick between candidates.
        query = "Select Id, SerialNo, ProductId, SalePrice, MinSalePrice, MRP, SalePrice2, SalePrice3 from StockSerials where SerialNo like @SearchWord and Deleted = 0 and (AccountType = 'PURCHASE' or AccountType = 'STOCK ADJUSTMENT CREDIT') and (Not AccountType = 'STOCK ADJUSTMENT DEBIT' OR Not AccountType = 'PURCHASE RETURN')"
        command = New SqlCeCommand(query, _connection)
        ' A new command needs its own parameter, so the same trimmed code plus % is bound again.
        command.Parameters.AddWithValue("@SearchWord", Trim(CodeTextBox.Text) & "%")
        reader = command.ExecuteReader
        ' With no matching serial, Read is false and control drops to the barcode lookup with
        ' every price variable still empty.
        If reader.Read Then
            If Not reader("Id") Is System.DBNull.Value Then
                ' Kept as text and passed later to ShowProductStockInfo. On the barcode path it is
                ' never set, and String.Empty is passed instead.
                stockSerialId = reader("Id").ToString
            End If
            If Not reader("SerialNo") Is System.DBNull.Value Then
                serialNo = reader("SerialNo").ToString
            End If
            ' The price level picks which serial price column to use. Any level other than 1 or 2
            ' falls back to SalePrice.
            Select Case _priceLevel
                Case 0
                    If Not reader("SalePrice") Is System.DBNull.Value Then
                        ' FormatAmount's output is later parsed back with CDec before any tax
                        ' conversion, so the text it returns must be readable as a Decimal.
                        salePrice = AppUtilities.FormatAmount(CDec(reader("SalePrice")))
                    End If
                Case 1
                    If Not reader("SalePrice2") Is System.DBNull.Value Then
                        salePrice = AppUtilities.FormatAmount(CDec(reader("SalePrice2")))
                    End If
                Case 2
                    If Not reader("SalePrice3") Is System.DBNull.Value Then
                        salePrice = AppUtilities.FormatAmount(CDec(reader("SalePrice3")))
                    End If
                Case Else
                    If Not reader("SalePrice") Is System.DBNull.Value Then
                        salePrice = AppUtilities.FormatAmount(CDec(reader("SalePrice")))
                    End If
            End Select
            If Not reader("MinSalePrice") Is System.DBNull.Value Then
                ' Stored unformatted here. The serial branch further down formats it, or converts
                ' it out of tax when the line is GST and prices include tax.
                minSalePrice = reader("MinSalePrice").ToString
            End If
            If Not reader("MRP") Is System.DBNull.Value Then
                ' The raw column text is kept. Near the end it is shown either unchanged or as a
                ' whole number.
                mrp = reader("MRP").ToString
            End If
            ' A serial with no price at the chosen level may take its prices from the product
            ' master. This happens only when UseProductMasterPrices is on.
            If salePrice = String.Empty Then
                ' Read from the default DashboardForm instance. When this is off, an unpriced
                ' serial reaches the product step with salePrice still empty and takes its prices
                ' from the ProductMaster columns instead.
                If My.Forms.DashboardForm.UseProductPriceList = True Then
                    Dim PriceData As String()
                    ' PriceData is read by position: 0 is MRP, 1 is the minimum price, and 2 to 4
                    ' are the three level prices.
                    PriceData = BillingData.GetProductPrices(reader("ProductId").ToString)
                    ' The master prices replace the serial's MRP and minimum only when the base
                    ' level price, index 2, is present. For level 1 or 2, index 3 or 4 is used
                    ' even if it is empty.
                    If Not PriceData(2) = String.Empty Then
                        ' An empty master MRP or minimum clears the serial's value rather than
                        ' keeping it. Once the master price is used, all three values therefore
                        ' come from the same source.
                        If Not PriceData(0) = String.Empty Then
                            mrp = PriceData(0)
                        Else
                            mrp = String.Empty
                        End If
                        If Not PriceData(1) = String.Empty Then
                            minSalePrice = PriceData(1)
                        Else
                            minSalePrice = String.Empty
                        End If
                        ' Example: with _priceLevel 2 the sale price is PriceData(4). With a level
                        ' of 7 it falls back to PriceData(2), the same as level 0.
                        Select Case _priceLevel
                            Case 0
                                salePrice = PriceData(2)
                            Case 1
                                salePrice = PriceData(3)
                            Case 2
                                salePrice = PriceData(4)
                            Case Else
                                salePrice = PriceData(2)
                        End Select
                    End If
                End If
            End If
            ' A serial without a ProductId cannot be tied to a product. The method then goes on to
            ' the barcode lookup, keeping any MRP and minimum already read from the serial.
            If Not reader("ProductId") Is System.DBNull.Value Then
                ' Copied as an Object so the parameter is bound with the column's own value type
                ' rather than a converted string.
                Dim productId As Object = reader("ProductId")
                ' Only active, non-internal products qualify. An inactive product makes Read fail,
                ' and the scan then falls through to the barcode lookup.
                query = "Select Id, ProductName, SalePrice, UoM, SaleDiscount, Description, SerialTracking, MinSalePrice, MRP, SalePrice2, SalePrice3, CessRate, IgstRate, SecondUnit from ProductMaster where InternalProduct = 0 and Status = 1 and Id = @ProductId"
                ' The serial reader must be closed before the next command can run on the same
                ' connection. ProductId was copied out first for this reason.
                reader.Close()
                command = New SqlCeCommand(query, _connection)
                command.Parameters.AddWithValue("@ProductId", productId)
                reader = command.ExecuteReader
                If reader.Read Then
                    If Not reader("ProductName") Is System.DBNull.Value Then
                        ' Removing and re-adding around the name write leaves the search handler
                        ' attached from here on, even though the method removed it at the start.
                        ' No later step on this path writes ItemTextBox.
                        RemoveHandler ItemTextBox.TextChanged, AddressOf OnProductSearchTextChanged
                        ItemTextBox.Text = reader("ProductName").ToString
                        AddHandler ItemTextBox.TextChanged, AddressOf OnProductSearchTextChanged
                    End If
                    ' Detached so that clearing and refilling the unit list, and setting its text,
                    ' do not fire OnUnitChanged before the prices are in place.
                    RemoveHandler UnitComboBox.SelectedIndexChanged, AddressOf OnUnitChanged
                    ' When Defaults.ShowLogo is True, the unit list is rebuilt from this product
                    ' alone. Otherwise the existing items are kept, and only the text is set to
                    ' the base unit or blank.
                    If Defaults.ShowLogo = True Then
                        ' The data source is cleared first because the Items collection of a bound
                        ' ComboBox cannot be changed. The list is then rebuilt with only the
                        ' product's base unit and its second unit.
                        UnitComboBox.DataSource = Nothing
                        UnitComboBox.Items.Clear()
                        If Not reader("UoM") Is System.DBNull.Value Then
                            ' The base unit is added first, so it is the first item and also the
                            ' one shown as selected.
                            UnitComboBox.Items.Add(reader("UoM").ToString)
                            UnitComboBox.Text = reader("UoM").ToString
                        End If
                        If Not reader("SecondUnit") Is System.DBNull.Value Then
                            ' A second unit, when present, is offered as the other choice but is
                            ' not selected.
                            UnitComboBox.Items.Add(reader("SecondUnit").ToString)
                        End If
                        ' _isBaseSaved is reset on both branches, so every product loaded here
                        ' starts with it False.
                        _isBaseSaved = False
                    Else
                        If Not reader("UoM") Is System.DBNull.Value Then
                            UnitComboBox.Text = reader("UoM").ToString
                        Else
                            UnitComboBox.Text = ""
                        End If
                        _isBaseSaved = False
                    End If
                    ' Re-attached once the unit text is final, so a unit change the user makes
                    ' afterwards fires OnUnitChanged again.
                    AddHandler UnitComboBox.SelectedIndexChanged, AddressOf OnUnitChanged
                    Dim theProductGroup As String
                    Dim theProductType As String
                    ' The group is looked up by Id and the type by the name just shown. Both feed
                    ' the reduced-rate checks below, which apply only to type "Product" in the
                    ' groups "Apparel" and "Footwear".
                    theProductGroup = BillingData.GetProductType(reader("Id").ToString)
                    theProductType = BillingData.GetProductTypeByName(ItemTextBox.Text)
                    ' salePrice is still empty when the serial had no price at the current level
                    ' and no master price list filled it. The product row then supplies the
                    ' minimum and sale prices. Otherwise the serial branch further down works from
                    ' the values already gathered.
                    If salePrice = String.Empty Then
                        ' In this branch the product row's MRP replaces the serial's only when the
                        ' column is not null. A null column keeps whatever the serial gave.
                        If Not reader("MRP") Is System.DBNull.Value Then mrp = reader("MRP").ToString
                        If Not reader("MinSalePrice") Is System.DBNull.Value Then
                            ' Non GST and Bill of Supply lines carry no tax. Stored prices are
                            ' shown as they are, and the tax combo is never set for them.
                            If TypeComboBox.SelectedItem.ToString = "Non GST" OrElse TypeComboBox.SelectedItem.ToString = "Bill of Supply" Then
                                minSalePrice = AppUtilities.FormatAmount(CDec(reader("MinSalePrice")))
                            Else
                                ' With PriceExclusiveOfTax on, stored prices already exclude tax
                                ' and need no conversion.
                                If My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                                    minSalePrice = AppUtilities.FormatAmount(CDec(reader("MinSalePrice")))
                                Else
                                    ' Rate index 2 from GetProductTaxRatesByName is the rate used
                                    ' to strip tax from an inclusive price.
                                    Dim theTaxrate As String
                                    theTaxrate = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString)(2)
                                    If theProductType = "Product" Then
                                        If theProductGroup = "Apparel" Then
                                            If Not My.Forms.DashboardForm.ApparelPriceLimit = String.Empty Then
                                                ' The threshold is compared with the tax-inclusive
                                                ' stored price. Val turns a non-numeric threshold
                                                ' into 0. The minimum price is checked on its own,
                                                ' so with a threshold of 1000, a sale price of 1200
                                                ' keeps the normal rate while a minimum of 950 takes
                                                ' the reduced rate.
                                                If CDec(reader("MinSalePrice")) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                                    theTaxrate = My.Forms.DashboardForm.ApparelTaxRate
                                                End If
                                            End If
                                        ElseIf theProductGroup = "Footwear" Then
                                            If Not My.Forms.DashboardForm.FootwearPriceLimit = String.Empty Then
                                                ' The footwear check mirrors the apparel one, with
                                                ' its own threshold and rate. A product in any other
                                                ' group keeps the rate returned by
                                                ' GetProductTaxRatesByName.
                                                If CDec(reader("MinSalePrice")) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                                    theTaxrate = My.Forms.DashboardForm.FootwearTaxRate
                                                End If
                                            End If
                                        End If
                                    End If
                                    ' An empty rate leaves the price unconverted.
                                    If theTaxrate <> "" Then
                                        Dim tmpBasicPrice As Decimal
                                        ' This converts an inclusive price back to the base price:
                                        ' price / (1 + rate / 100). At 18%, 1180 / 1.18 = 1000.00.
                                        ' At 5%, 999 / 1.05 = 951.428…, which the "0.00" format
                                        ' rounds to 951.43.
                                        tmpBasicPrice = CDec(theTaxrate) / 100
                                        tmpBasicPrice = tmpBasicPrice + 1
                                        tmpBasicPrice = CDec(reader("MinSalePrice")) / tmpBasicPrice
                                        minSalePrice = AppUtilities.FormatAmount(CDec(Format(tmpBasicPrice, "0.00")))
                                    Else
                                        ' With no rate found, the inclusive minimum is kept
                                        ' unconverted and only formatted.
                                        minSalePrice = AppUtilities.FormatAmount(CDec(reader("MinSalePrice")))
                                    End If
                                End If
                            End If
                        End If
                        ' In this branch each level writes its column straight into
                        ' SalePriceTextBox instead of going through salePrice, and it sets
                        ' forTaxCalculation for GST lines.
                        Select Case _priceLevel
                            Case 0
                                If Not reader("SalePrice") Is System.DBNull.Value Then
                                    If TypeComboBox.SelectedItem.ToString = "Non GST" OrElse TypeComboBox.SelectedItem.ToString = "Bill of Supply" Then
                                        ' Non GST and Bill of Supply lines leave forTaxCalculation
                                        ' empty, so no rate is carried for them.
                                        SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(reader("SalePrice")))
                                    Else
                                        If My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                                            SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(reader("SalePrice")))
                                            ' Prices that already exclude tax are shown as stored.
                                            ' The line still gets the product's standard rate, and
                                            ' the apparel and footwear reduction is not checked on
                                            ' this route.
                                            forTaxCalculation = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString)(2)
                                        Else
                                            Dim theTaxrate As String
                                            ' Worked case: an Apparel "Product" with SalePrice
                                            ' 800, an ApparelPriceLimit of 1000 and an
                                            ' ApparelTaxRate of 5 takes rate 5. Then 800 / 1.05 =
                                            ' 761.904…, which the "0.00" format turns into 761.90.
                                            theTaxrate = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString)(2)
                                            If theProductType = "Product" Then
                                                If theProductGroup = "Apparel" Then
                                                    If Not My.Forms.DashboardForm.ApparelPriceLimit = String.Empty Then
                                                        If CDec(reader("SalePrice")) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                                            theTaxrate = My.Forms.DashboardForm.ApparelTaxRate
                                                        End If
                                                    End If
                                                ElseIf theProductGroup = "Footwear" Then
                                                    If Not My.Forms.DashboardForm.FootwearPriceLimit = String.Empty Then
                                                        If CDec(reader("SalePrice")) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                                            theTaxrate = My.Forms.DashboardForm.FootwearTaxRate
                                                        End If
                                                    End If
                                                End If
                                            End If
                                            ' The rate shown on the line is the one used for the
                                            ' conversion, including any reduced apparel or
                                            ' footwear rate.
                                            forTaxCalculation = theTaxrate
                                            ' An empty rate shows the price unconverted and leaves
                                            ' forTaxCalculation empty. A GST line then shows 0 in
                                            ' the tax combo.
                                            If theTaxrate <> "" Then
                                                Dim tmpBasicPrice As Decimal
                                                tmpBasicPrice = CDec(theTaxrate) / 100
                                                tmpBasicPrice = tmpBasicPrice + 1
                                                tmpBasicPrice = CDec(reader("SalePrice")) / tmpBasicPrice
                                                SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(Format(tmpBasicPrice, "0.00")))
                                            Else
                                                SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(reader("SalePrice")))
                                            End If
                                        End If
                                    End If
                                End If
                            ' Level 1 follows the same steps as level 0, using SalePrice2 both for
                            ' the threshold test and for the conversion.
                            Case 1
                                If Not reader("SalePrice2") Is System.DBNull.Value Then
                                    If TypeComboBox.SelectedItem.ToString = "Non GST" OrElse TypeComboBox.SelectedItem.ToString = "Bill of Supply" Then
                                        SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(reader("SalePrice2")))
                                    Else
                                        If My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                                            SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(reader("SalePrice2")))
                                            forTaxCalculation = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString)(2)
                                        Else
                                            Dim theTaxrate As String
                                            theTaxrate = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString)(2)
                                            If theProductType = "Product" Then
                                                If theProductGroup = "Apparel" Then
                                                    If Not My.Forms.DashboardForm.ApparelPriceLimit = String.Empty Then
                                                        If CDec(reader("SalePrice2")) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                                            theTaxrate = My.Forms.DashboardForm.ApparelTaxRate
                                                        End If
                                                    End If
                                                ElseIf theProductGroup = "Footwear" Then
                                                    If Not My.Forms.DashboardForm.FootwearPriceLimit = String.Empty Then
                                                        If CDec(reader("SalePrice2")) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                                            theTaxrate = My.Forms.DashboardForm.FootwearTaxRate
                                                        End If
                                                    End If
                                                End If
                                            End If
                                            forTaxCalculation = theTaxrate
                                            If theTaxrate <> "" Then
                                                Dim tmpBasicPrice As Decimal
                                                tmpBasicPrice = CDec(theTaxrate) / 100
                                                tmpBasicPrice = tmpBasicPrice + 1
                                                tmpBasicPrice = CDec(reader("SalePrice2")) / tmpBasicPrice
                                                SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(Format(tmpBasicPrice, "0.00")))
                                            Else
                                                SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(reader("SalePrice2")))
                                            End If
                                        End If
                                    End If
                                Else
                                    ' With no level 2 price, a GST line still gets the product's
                                    ' standard rate, without the reduced-rate check, while the
                                    ' sale price stays unset.
                                    If TypeComboBox.SelectedItem.ToString = "GST" Then
                                        forTaxCalculation = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString)(2)
                                    End If
                                End If
                            ' Level 2 repeats those steps against SalePrice3, including the
                            ' standard-rate fallback when the column is null.
                            Case 2
                                If Not reader("SalePrice3") Is System.DBNull.Value Then
                                    If TypeComboBox.SelectedItem.ToString = "Non GST" OrElse TypeComboBox.SelectedItem.ToString = "Bill of Supply" Then
                                        SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(reader("SalePrice3")))
                                    Else
                                        If My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                                            SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(reader("SalePrice3")))
                                            forTaxCalculation = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString)(2)
                                        Else
                                            Dim theTaxrate As String
                                            theTaxrate = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString)(2)
                                            If theProductType = "Product" Then
                                                If theProductGroup = "Apparel" Then
                                                    If Not My.Forms.DashboardForm.ApparelPriceLimit = String.Empty Then
                                                        If CDec(reader("SalePrice3")) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                                            theTaxrate = My.Forms.DashboardForm.ApparelTaxRate
                                                        End If
                                                    End If
                                                ElseIf theProductGroup = "Footwear" Then
                                                    If Not My.Forms.DashboardForm.FootwearPriceLimit = String.Empty Then
                                                        If CDec(reader("SalePrice3")) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                                            theTaxrate = My.Forms.DashboardForm.FootwearTaxRate
                                                        End If
                                                    End If
                                                End If
                                            End If
                                            forTaxCalculation = theTaxrate
                                            If theTaxrate <> "" Then
                                                Dim tmpBasicPrice As Decimal
                                                tmpBasicPrice = CDec(theTaxrate) / 100
                                                tmpBasicPrice = tmpBasicPrice + 1
                                                tmpBasicPrice = CDec(reader("SalePrice3")) / tmpBasicPrice
                                                SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(Format(tmpBasicPrice, "0.00")))
                                            Else
                                                SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(reader("SalePrice3")))
                                            End If
                                        End If
                                    End If
                                Else
                                    If TypeComboBox.SelectedItem.ToString = "GST" Then
                                        forTaxCalculation = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString)(2)
                                    End If
                                End If
                            ' Any other level reads SalePrice as level 0 does. Like level 0 it has
                            ' no null fallback, so a GST line with a null SalePrice leaves
                            ' forTaxCalculation empty and the tax combo at 0.
                            Case Else
                                If Not reader("SalePrice") Is System.DBNull.Value Then
                                    If TypeComboBox.SelectedItem.ToString = "Non GST" OrElse TypeComboBox.SelectedItem.ToString = "Bill of Supply" Then
                                        SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(reader("SalePrice")))
                                    Else
                                        If My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                                            SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(reader("SalePrice")))
                                            forTaxCalculation = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString)(2)
                                        Else
                                            Dim theTaxrate As String
                                            theTaxrate = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString)(2)
                                            If theProductType = "Product" Then
                                                If theProductGroup = "Apparel" Then
                                                    If Not My.Forms.DashboardForm.ApparelPriceLimit = String.Empty Then
                                                        If CDec(reader("SalePrice")) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                                            theTaxrate = My.Forms.DashboardForm.ApparelTaxRate
                                                        End If
                                                    End If
                                                ElseIf theProductGroup = "Footwear" Then
                                                    If Not My.Forms.DashboardForm.FootwearPriceLimit = String.Empty Then
                                                        If CDec(reader("SalePrice")) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                                            theTaxrate = My.Forms.DashboardForm.FootwearTaxRate
                                                        End If
                                                    End If
                                                End If
                                            End If
                                            forTaxCalculation = theTaxrate
                                            If theTaxrate <> "" Then
                                                Dim tmpBasicPrice As Decimal
                                                tmpBasicPrice = CDec(theTaxrate) / 100
                                                tmpBasicPrice = tmpBasicPrice + 1
                                                tmpBasicPrice = CDec(reader("SalePrice")) / tmpBasicPrice
                                                SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(Format(tmpBasicPrice, "0.00")))
                                            Else
                                                SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(reader("SalePrice")))
                                            End If
                                        End If
                                    End If
                                End If
                        End Select
                    Else
                        ' The serial path: the serial's minimum price is converted with the same
                        ' rules as the master path, including its own reduced-rate check.
                        If Not minSalePrice = String.Empty Then
                            If TypeComboBox.SelectedItem.ToString = "Non GST" OrElse TypeComboBox.SelectedItem.ToString = "Bill of Supply" Then
                                ' minSalePrice holds either the serial's raw column text or
                                ' PriceData(1). CDec parses either form before it is formatted.
                                minSalePrice = AppUtilities.FormatAmount(CDec(minSalePrice))
                            Else
                                If My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                                    minSalePrice = AppUtilities.FormatAmount(CDec(minSalePrice))
                                Else
                                    Dim theTaxrate As String
                                    ' Here the reduced-rate threshold is compared with the
                                    ' serial's own minimum, separately from the sale price check
                                    ' further down, so the two can end up with different rates.
                                    theTaxrate = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString)(2)
                                    If theProductType = "Product" Then
                                        If theProductGroup = "Apparel" Then
                                            If Not My.Forms.DashboardForm.ApparelPriceLimit = String.Empty Then
                                                If CDec(minSalePrice) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                                    theTaxrate = My.Forms.DashboardForm.ApparelTaxRate
                                                End If
                                            End If
                                        ElseIf theProductGroup = "Footwear" Then
                                            If Not My.Forms.DashboardForm.FootwearPriceLimit = String.Empty Then
                                                If CDec(minSalePrice) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                                    theTaxrate = My.Forms.DashboardForm.FootwearTaxRate
                                                End If
                                            End If
                                        End If
                                    End If
                                    If theTaxrate <> "" Then
                                        Dim tmpBasicPrice As Decimal
                                        tmpBasicPrice = CDec(theTaxrate) / 100
                                        tmpBasicPrice = tmpBasicPrice + 1
                                        ' Example: at 12%, a minimum of 560 becomes 560 / 1.12 =
                                        ' 500.00.
                                        tmpBasicPrice = CDec(minSalePrice) / tmpBasicPrice
                                        minSalePrice = AppUtilities.FormatAmount(CDec(Format(tmpBasicPrice, "0.00")))
                                    Else
                                        minSalePrice = AppUtilities.FormatAmount(CDec(minSalePrice))
                                    End If
                                End If
                            End If
                        End If
                        ' salePrice here comes from the serial or from the master fallback. The
                        ' reduced-rate check compares the inclusive value before conversion.
                        If TypeComboBox.SelectedItem.ToString = "Non GST" OrElse TypeComboBox.SelectedItem.ToString = "Bill of Supply" Then
                            ' salePrice is never empty in this branch, so CDec has text to parse.
                            ' These line types leave forTaxCalculation empty.
                            SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(salePrice))
                        Else
                            If My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                                ' Only salePrice is updated here. The text box is written once,
                                ' after both branches, from its final value.
                                salePrice = AppUtilities.FormatAmount(CDec(salePrice))
                                forTaxCalculation = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString)(2)
                            Else
                                Dim theTaxrate As String
                                theTaxrate = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString)(2)
                                If theProductType = "Product" Then
                                    If theProductGroup = "Apparel" Then
                                        If Not My.Forms.DashboardForm.ApparelPriceLimit = String.Empty Then
                                            ' The threshold is checked against the inclusive
                                            ' serial price before any division. With a 1000
                                            ' threshold, a serial priced 1050 keeps the normal
                                            ' rate even though its base price may fall under 1000.
                                            If CDec(salePrice) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                                theTaxrate = My.Forms.DashboardForm.ApparelTaxRate
                                            End If
                                        End If
                                    ElseIf theProductGroup = "Footwear" Then
                                        If Not My.Forms.DashboardForm.FootwearPriceLimit = String.Empty Then
                                            If CDec(salePrice) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                                theTaxrate = My.Forms.DashboardForm.FootwearTaxRate
                                            End If
                                        End If
                                    End If
                                End If
                                forTaxCalculation = theTaxrate
                                If theTaxrate <> "" Then
                                    Dim tmpBasicPrice As Decimal
                                    tmpBasicPrice = CDec(theTaxrate) / 100
                                    tmpBasicPrice = tmpBasicPrice + 1
                                    tmpBasicPrice = CDec(salePrice) / tmpBasicPrice
                                    salePrice = AppUtilities.FormatAmount(CDec(Format(tmpBasicPrice, "0.00")))
                                Else
                                    salePrice = AppUtilities.FormatAmount(CDec(salePrice))
                                End If
                            End If
                            ' FormatAmount runs again on text it has already produced. At 18%, a
                            ' serial price of 1180 reaches this line as the formatted form of
                            ' 1000.00.
                            SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(salePrice))
                        End If
                    End If
                    ' The discount column is stored as a percentage. A null column clears the box,
                    ' so no discount carries over from an earlier line.
                    If Not reader("SaleDiscount") Is System.DBNull.Value Then
                        ProductDiscountTextBox.Text = AppUtilities.FormatAmount(CDec(reader("SaleDiscount")))
                    Else
                        ProductDiscountTextBox.Text = ""
                    End If
                    If Not reader("Description") Is System.DBNull.Value Then
                        ProductDescriptionTextBox.Text = reader("Description").ToString
                    Else
                        ProductDescriptionTextBox.Text = ""
                    End If
                    ' A blank quantity defaults to 1. A quantity of zero or less gives a total of
                    ' 0 without using the price.
                    If Trim(QtyTextBox.Text) = String.Empty Then QtyTextBox.Text = "1"
                    Dim tmpQty As Decimal = 0
                    If Val(QtyTextBox.Text) <= 0 Then
                        TotalPriceTextBox.Text = AppUtilities.FormatAmount(tmpQty)
                    Else
                        ' Example: 3 × 100.00 = 300.00; a 10% discount takes off 30.00, so the
                        ' total is 270.00. Val reads the already formatted textbox texts.
                        tmpQty = Val(QtyTextBox.Text) * Val(SalePriceTextBox.Text)
                        Dim tmpDiscount As Decimal
                        tmpDiscount = 0
                        If Val(ProductDiscountTextBox.Text) > 0 Then
                            ' The discount is a percentage of the quantity-times-price amount,
                            ' applied only when it is above zero. A negative or non-numeric
                            ' discount leaves the amount unchanged.
                            tmpDiscount = tmpQty * Val(ProductDiscountTextBox.Text) / 100
                        End If
                        tmpQty = tmpQty - tmpDiscount
                        TotalPriceTextBox.Text = AppUtilities.FormatAmount(Decimal.Round(tmpQty, 2))
                        TotalPriceTextBox.Text = AppUtilities.FormatAmount(tmpQty)
                    End If
                    ' Cess is filled only for GST lines and only when cess is enabled. Otherwise
                    ' the combo keeps its previous text.
                    If My.Forms.DashboardForm.GstCessEnabled = True Then
                        If TypeComboBox.SelectedItem.ToString = "GST" Then
                            If Not reader("CessRate") Is System.DBNull.Value Then
                                ' Val returns a Double, which is turned into the combo's text, so
                                ' a stored 12.5 shows as "12.5".
                                CessComboBox.Text = Val(reader("CessRate"))
                            End If
                        End If
                    End If
                    If TypeComboBox.SelectedItem.ToString = "GST" Then
                        ' Val of an empty forTaxCalculation is 0, so a GST line with no rate found
                        ' shows 0 here.
                        ItemTaxComboBox.Text = AppUtilities.FormatAmount(CDec(Val(forTaxCalculation)))
                    End If
                    ' Focus lands on the unit box once the line is filled, rather than on quantity
                    ' or price.
                    UnitComboBox.Focus()
                    ' A whole-number MRP is shown without decimals. For example, "250.00" shows as
                    ' 250, while "249.50" stays as it is.
                    If Not mrp = String.Empty Then
                        ' CInt is applied directly to the text, so this test needs the MRP text to
                        ' hold a number. A blank MRP never gets here because of the check above.
                        If Val(mrp) = CInt(mrp) Then
                            MrpTextBox2.Text = CInt(mrp)
                        Else
                            MrpTextBox2.Text = mrp
                        End If
                    Else
                        ' An empty mrp writes an empty string, so no MRP from an earlier line is
                        ' left in the box.
                        MrpTextBox2.Text = mrp
                    End If
                    ' _barcodeText receives the converted minimum sale price, not the scanned
                    ' code.
                    _barcodeText = minSalePrice
                    ' "STOCK SERIALS" and the serial's Id tell the stock panel that the line came
                    ' from a specific serial. The barcode path passes "PRODUCT MASTER" with no
                    ' serial Id.
                    ShowProductStockInfo(reader("Id").ToString, "STOCK SERIALS", stockSerialId, mrp, minSalePrice, Trim(UnitComboBox.Text), "1")
                    ' The code box is cleared only after the line is filled, so it is ready for
                    ' the next scan.
                    CodeTextBox.Text = ""
                    ' Closed before returning. The Finally block then runs and re-attaches the
                    ' search handler, whether or not the name write had already done so.
                    reader.Close()
                    _connection.Close()
                    Return
                End If
            End If
        End If
        ' Reached when no serial matched, the serial had no ProductId, or its product is inactive
        ' or internal.
        reader.Close()
        ' The barcode must match exactly, with no wildcard. If the same barcode was saved more
        ' than once, the newest row by ID wins.
        query = "Select TOP 1 ProductId from BarcodeAutoSaved where BarcodeId = @SearchWord ORDER BY ID DESC"
        command = New SqlCeCommand(query, _connection)
        ' Unlike the serial search, no % is added, so a scan of "AB1" does not match a saved
        ' "AB10".
        command.Parameters.AddWithValue("@SearchWord", Trim(CodeTextBox.Text))
        reader = command.ExecuteReader()
        ' Read is false when the barcode was never saved. The not-found branch below then handles
        ' the scan.
        If reader.Read Then
            ' A null ProductId on the newest row ends the barcode route here. Control passes to
            ' the Finally block with only ClearItemInputs' changes applied.
            If Not reader("ProductId") Is System.DBNull.Value Then
                Dim productId As Object = reader("ProductId")
                query = "Select Id, ProductName, SalePrice, UoM, SaleDiscount, Description, SerialTracking, MinSalePrice, MRP, SalePrice2, SalePrice3, CessRate, IgstRate, SecondUnit from ProductMaster where InternalProduct = 0 and Status = 1 and Id = @ProductId"
                ' The single-row barcode reader is closed before the product query, as on the
                ' serial path.
                reader.Close()
                command = New SqlCeCommand(query, _connection)
                command.Parameters.AddWithValue("@ProductId", productId)
                reader = command.ExecuteReader
                If reader.Read Then
                    If Not reader("ProductName") Is System.DBNull.Value Then
                        ' The same handler pairing as on the serial path leaves the search handler
                        ' attached after the name is written.
                        RemoveHandler ItemTextBox.TextChanged, AddressOf OnProductSearchTextChanged
                        ItemTextBox.Text = reader("ProductName").ToString
                        AddHandler ItemTextBox.TextChanged, AddressOf OnProductSearchTextChanged
                    End If
                    RemoveHandler UnitComboBox.SelectedIndexChanged, AddressOf OnUnitChanged
                    If Defaults.ShowLogo = True Then
                        UnitComboBox.DataSource = Nothing
                        UnitComboBox.Items.Clear()
                        If Not reader("UoM") Is System.DBNull.Value Then
                            UnitComboBox.Items.Add(reader("UoM").ToString)
                            UnitComboBox.Text = reader("UoM").ToString
                        End If
                        If Not reader("SecondUnit") Is System.DBNull.Value Then
                            UnitComboBox.Items.Add(reader("SecondUnit").ToString)
                        End If
                        _isBaseSaved = False
                    Else
                        If Not reader("UoM") Is System.DBNull.Value Then
                            UnitComboBox.Text = reader("UoM").ToString
                        Else
                            UnitComboBox.Text = ""
                        End If
                        _isBaseSaved = False
                    End If
                    AddHandler UnitComboBox.SelectedIndexChanged, AddressOf OnUnitChanged
                    ' The barcode path always takes MRP, minimum and sale prices from
                    ' ProductMaster, with the same tax and reduced-rate rules as the serial path.
                    If Not reader("MRP") Is System.DBNull.Value Then
                        mrp = reader("MRP").ToString
                    End If
                    Dim theProductGroup As String
                    Dim theProductType As String
                    theProductGroup = BillingData.GetProductType(reader("Id").ToString)
                    theProductType = BillingData.GetProductTypeByName(ItemTextBox.Text)
                    ' If a serial matched earlier but its product was inactive or internal, mrp
                    ' and minSalePrice may still hold that serial's values. A null column here
                    ' leaves them in place.
                    If Not reader("MinSalePrice") Is System.DBNull.Value Then
                        If TypeComboBox.SelectedItem.ToString = "Non GST" OrElse TypeComboBox.SelectedItem.ToString = "Bill of Supply" Then
                            minSalePrice = AppUtilities.FormatAmount(CDec(reader("MinSalePrice")))
                        Else
                            If My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                                minSalePrice = AppUtilities.FormatAmount(CDec(reader("MinSalePrice")))
                            Else
                                Dim theTaxrate As String
                                theTaxrate = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString)(2)
                                If theProductType = "Product" Then
                                    If theProductGroup = "Apparel" Then
                                        If Not My.Forms.DashboardForm.ApparelPriceLimit = String.Empty Then
                                            If CDec(reader("MinSalePrice")) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                                theTaxrate = My.Forms.DashboardForm.ApparelTaxRate
                                            End If
                                        End If
                                    ElseIf theProductGroup = "Footwear" Then
                                        If Not My.Forms.DashboardForm.FootwearPriceLimit = String.Empty Then
                                            If CDec(reader("MinSalePrice")) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                                theTaxrate = My.Forms.DashboardForm.FootwearTaxRate
                                            End If
                                        End If
                                    End If
                                End If
                                If theTaxrate <> "" Then
                                    Dim tmpBasicPrice As Decimal
                                    tmpBasicPrice = CDec(theTaxrate) / 100
                                    tmpBasicPrice = tmpBasicPrice + 1
                                    tmpBasicPrice = CDec(reader("MinSalePrice")) / tmpBasicPrice
                                    minSalePrice = AppUtilities.FormatAmount(CDec(Format(tmpBasicPrice, "0.00")))
                                Else
                                    minSalePrice = AppUtilities.FormatAmount(CDec(reader("MinSalePrice")))
                                End If
                            End If
                        End If
                    End If
                    ' As on the serial path's product branch, each level writes SalePriceTextBox
                    ' directly and sets forTaxCalculation for GST lines.
                    Select Case _priceLevel
                        Case 0
                            If Not reader("SalePrice") Is System.DBNull.Value Then
                                If TypeComboBox.SelectedItem.ToString = "Non GST" OrElse TypeComboBox.SelectedItem.ToString = "Bill of Supply" Then
                                    SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(reader("SalePrice")))
                                Else
                                    If My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                                        SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(reader("SalePrice")))
                                        forTaxCalculation = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString)(2)
                                    Else
                                        Dim theTaxrate As String
                                        theTaxrate = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString)(2)
                                        If theProductType = "Product" Then
                                            If theProductGroup = "Apparel" Then
                                                If Not My.Forms.DashboardForm.ApparelPriceLimit = String.Empty Then
                                                    If CDec(reader("SalePrice")) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                                        theTaxrate = My.Forms.DashboardForm.ApparelTaxRate
                                                    End If
                                                End If
                                            ElseIf theProductGroup = "Footwear" Then
                                                If Not My.Forms.DashboardForm.FootwearPriceLimit = String.Empty Then
                                                    If CDec(reader("SalePrice")) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                                        theTaxrate = My.Forms.DashboardForm.FootwearTaxRate
                                                    End If
                                                End If
                                            End If
                                        End If
                                        forTaxCalculation = theTaxrate
                                        If theTaxrate <> "" Then
                                            Dim tmpBasicPrice As Decimal
                                            tmpBasicPrice = CDec(theTaxrate) / 100
                                            tmpBasicPrice = tmpBasicPrice + 1
                                            tmpBasicPrice = CDec(reader("SalePrice")) / tmpBasicPrice
                                            SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(Format(tmpBasicPrice, "0.00")))
                                        Else
                                            SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(reader("SalePrice")))
                                        End If
                                    End If
                                End If
                            End If
                        ' Level 1 uses SalePrice2. When that column is null, it falls back to the
                        ' standard rate.
                        Case 1
                            If Not reader("SalePrice2") Is System.DBNull.Value Then
                                If TypeComboBox.SelectedItem.ToString = "Non GST" OrElse TypeComboBox.SelectedItem.ToString = "Bill of Supply" Then
                                    SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(reader("SalePrice2")))
                                Else
                                    If My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                                        SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(reader("SalePrice2")))
                                        forTaxCalculation = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString)(2)
                                    Else
                                        Dim theTaxrate As String
                                        theTaxrate = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString)(2)
                                        If theProductType = "Product" Then
                                            If theProductGroup = "Apparel" Then
                                                If Not My.Forms.DashboardForm.ApparelPriceLimit = String.Empty Then
                                                    If CDec(reader("SalePrice2")) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                                        theTaxrate = My.Forms.DashboardForm.ApparelTaxRate
                                                    End If
                                                End If
                                            ElseIf theProductGroup = "Footwear" Then
                                                If Not My.Forms.DashboardForm.FootwearPriceLimit = String.Empty Then
                                                    If CDec(reader("SalePrice2")) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                                        theTaxrate = My.Forms.DashboardForm.FootwearTaxRate
                                                    End If
                                                End If
                                            End If
                                        End If
                                        forTaxCalculation = theTaxrate
                                        If theTaxrate <> "" Then
                                            Dim tmpBasicPrice As Decimal
                                            tmpBasicPrice = CDec(theTaxrate) / 100
                                            tmpBasicPrice = tmpBasicPrice + 1
                                            tmpBasicPrice = CDec(reader("SalePrice2")) / tmpBasicPrice
                                            SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(Format(tmpBasicPrice, "0.00")))
                                        Else
                                            SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(reader("SalePrice2")))
                                        End If
                                    End If
                                End If
                            Else
                                If TypeComboBox.SelectedItem.ToString = "GST" Then
                                    forTaxCalculation = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString)(2)
                                End If
                            End If
                        ' Level 2 uses SalePrice3, with the same null fallback as level 1.
                        Case 2
                            If Not reader("SalePrice3") Is System.DBNull.Value Then
                                If TypeComboBox.SelectedItem.ToString = "Non GST" OrElse TypeComboBox.SelectedItem.ToString = "Bill of Supply" Then
                                    SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(reader("SalePrice3")))
                                Else
                                    If My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                                        SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(reader("SalePrice3")))
                                        forTaxCalculation = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString)(2)
                                    Else
                                        Dim theTaxrate As String
                                        theTaxrate = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString)(2)
                                        If theProductType = "Product" Then
                                            If theProductGroup = "Apparel" Then
                                                If Not My.Forms.DashboardForm.ApparelPriceLimit = String.Empty Then
                                                    If CDec(reader("SalePrice3")) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                                        theTaxrate = My.Forms.DashboardForm.ApparelTaxRate
                                                    End If
                                                End If
                                            ElseIf theProductGroup = "Footwear" Then
                                                If Not My.Forms.DashboardForm.FootwearPriceLimit = String.Empty Then
                                                    If CDec(reader("SalePrice3")) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                                        theTaxrate = My.Forms.DashboardForm.FootwearTaxRate
                                                    End If
                                                End If
                                            End If
                                        End If
                                        forTaxCalculation = theTaxrate
                                        If theTaxrate <> "" Then
                                            Dim tmpBasicPrice As Decimal
                                            tmpBasicPrice = CDec(theTaxrate) / 100
                                            tmpBasicPrice = tmpBasicPrice + 1
                                            tmpBasicPrice = CDec(reader("SalePrice3")) / tmpBasicPrice
                                            SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(Format(tmpBasicPrice, "0.00")))
                                        Else
                                            SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(reader("SalePrice3")))
                                        End If
                                    End If
                                End If
                            Else
                                If TypeComboBox.SelectedItem.ToString = "GST" Then
                                    forTaxCalculation = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString)(2)
                                End If
                            End If
                        ' Any other level reads SalePrice. As with level 0, there is no null
                        ' fallback.
                        Case Else
                            If Not reader("SalePrice") Is System.DBNull.Value Then
                                If TypeComboBox.SelectedItem.ToString = "Non GST" OrElse TypeComboBox.SelectedItem.ToString = "Bill of Supply" Then
                                    SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(reader("SalePrice")))
                                Else
                                    If My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                                        SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(reader("SalePrice")))
                                        forTaxCalculation = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString)(2)
                                    Else
                                        Dim theTaxrate As String
                                        theTaxrate = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString)(2)
                                        If theProductType = "Product" Then
                                            If theProductGroup = "Apparel" Then
                                                If Not My.Forms.DashboardForm.ApparelPriceLimit = String.Empty Then
                                                    If CDec(reader("SalePrice")) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                                        theTaxrate = My.Forms.DashboardForm.ApparelTaxRate
                                                    End If
                                                End If
                                            ElseIf theProductGroup = "Footwear" Then
                                                If Not My.Forms.DashboardForm.FootwearPriceLimit = String.Empty Then
                                                    If CDec(reader("SalePrice")) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                                        theTaxrate = My.Forms.DashboardForm.FootwearTaxRate
                                                    End If
                                                End If
                                            End If
                                        End If
                                        forTaxCalculation = theTaxrate
                                        If theTaxrate <> "" Then
                                            Dim tmpBasicPrice As Decimal
                                            tmpBasicPrice = CDec(theTaxrate) / 100
                                            tmpBasicPrice = tmpBasicPrice + 1
                                            tmpBasicPrice = CDec(reader("SalePrice")) / tmpBasicPrice
                                            SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(Format(tmpBasicPrice, "0.00")))
                                        Else
                                            SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(reader("SalePrice")))
                                        End If
                                    End If
                                End If
                            End If
                    End Select
                    ' From here the steps match the serial path: discount, description, a default
                    ' quantity, the line total, cess, the tax combo and MRP.
                    If Not reader("SaleDiscount") Is System.DBNull.Value Then
                        ProductDiscountTextBox.Text = AppUtilities.FormatAmount(CDec(reader("SaleDiscount")))
                    Else
                        ProductDiscountTextBox.Text = ""
                    End If
                    If Not reader("Description") Is System.DBNull.Value Then
                        ProductDescriptionTextBox.Text = reader("Description").ToString
                    Else
                        ProductDescriptionTextBox.Text = ""
                    End If
                    If Trim(QtyTextBox.Text) = String.Empty Then QtyTextBox.Text = "1"
                    Dim tmpQty As Decimal = 0
                    If Val(QtyTextBox.Text) <= 0 Then
                        TotalPriceTextBox.Text = AppUtilities.FormatAmount(tmpQty)
                    Else
                        ' Example: a quantity of 2 at 450.00 with a 5% discount gives 900.00 −
                        ' 45.00 = 855.00.
                        tmpQty = Val(QtyTextBox.Text) * Val(SalePriceTextBox.Text)
                        Dim tmpDiscount As Decimal
                        tmpDiscount = 0
                        If Val(ProductDiscountTextBox.Text) > 0 Then
                            tmpDiscount = tmpQty * Val(ProductDiscountTextBox.Text) / 100
                        End If
                        tmpQty = tmpQty - tmpDiscount
                        TotalPriceTextBox.Text = AppUtilities.FormatAmount(Decimal.Round(tmpQty, 2))
                        TotalPriceTextBox.Text = AppUtilities.FormatAmount(tmpQty)
                    End If
                    If My.Forms.DashboardForm.GstCessEnabled = True Then
                        If TypeComboBox.SelectedItem.ToString = "GST" Then
                            If Not reader("CessRate") Is System.DBNull.Value Then
                                CessComboBox.Text = Val(reader("CessRate"))
                            End If
                        End If
                    End If
                    If TypeComboBox.SelectedItem.ToString = "GST" Then
                        ItemTaxComboBox.Text = AppUtilities.FormatAmount(CDec(Val(forTaxCalculation)))
                    End If
                    UnitComboBox.Focus()
                    ' CodeTextBox is cleared on both successful paths, so the next scan starts
                    ' empty. On the not-found path and the selection-dialog path the code stays in
                    ' the box.
                    CodeTextBox.Text = ""
                    If Not mrp = String.Empty Then
                        If Val(mrp) = CInt(mrp) Then
                            MrpTextBox2.Text = CInt(mrp)
                        Else
                            MrpTextBox2.Text = mrp
                        End If
                    Else
                        MrpTextBox2.Text = mrp
                    End If
                    ' As on the serial path, this is the converted minimum price, or empty if none
                    ' was found.
                    _barcodeText = minSalePrice
                    ' There is no serial Id here because the line came from a product barcode, not
                    ' a tracked serial.
                    ShowProductStockInfo(reader("Id").ToString, "PRODUCT MASTER", String.Empty, mrp, minSalePrice, Trim(UnitComboBox.Text), "1")
                End If
            End If
        Else
            ' Neither lookup found anything. The item fields stay as ClearItemInputs left them.
            ' mrp and minSalePrice still hold any values read from a matching serial whose product
            ' was not found.
            reader.Close()
            ' The connection is closed here, and the Finally block closes it again.
            _connection.Close()
            If Not mrp = String.Empty Then
                If Val(mrp) = CInt(mrp) Then
                    ' A serial MRP of "299.00" left over from a matched serial shows here as 299.
                    MrpTextBox2.Text = CInt(mrp)
                Else
                    MrpTextBox2.Text = mrp
                End If
            Else
                MrpTextBox2.Text = mrp
            End If
            ' minSalePrice here is the serial's raw text, not a converted value, because the
            ' conversion runs only once a product row has been read.
            _barcodeText = minSalePrice
            AddHandler ItemTextBox.TextChanged, AddressOf OnProductSearchTextChanged
            ' Return still runs the Finally block, which removes and re-adds the handler just
            ' added, leaving one subscription.
            Return
        End If
        ' Reached after the barcode path has filled the line, or when its product row was missing.
        Finally
        ' Runs on every exit from the Try, including the early returns and any exception, so a
        ' reader left open on any path is closed here.
        If reader IsNot Nothing Then reader.Close()
        _connection.Close()
        ' Remove comes before Add. Removing a handler that is not attached does nothing, and the
        ' Add then leaves exactly one subscription, whether the path ended with the handler
        ' attached or detached.
        RemoveHandler ItemTextBox.TextChanged, AddressOf OnProductSearchTextChanged
        AddHandler ItemTextBox.TextChanged, AddressOf OnProductSearchTextChanged
        End Try
    End Sub

End Class
