' Fills the invoice's item entry fields from the code typed or scanned into CodeTextBox. Stock
' serial numbers are tried first and saved barcodes second. LookupBarcode counts the serial rows
' whose SerialNo starts with the code and hands several matches to SelectItemForm; otherwise it
' reads the single serial row and then its ProductMaster row to set name, unit, prices, discount,
' description, tax, cess, MRP and line total. If the serial path does not complete, the code is
' mapped through BarcodeAutoSaved to a ProductMaster row, which fills the same fields. All queries
' share _connection, and after a fill ShowProductDetails gets the prices and the Add button may be
' clicked automatically.
Imports System.Data.SqlServerCe

Partial Public Class InvoiceForm
    Inherits Form

    ''' <summary>
    ''' Runs the whole lookup for the current CodeTextBox text and reports its result only through
    ''' the form's controls and fields. Four cases leave early: several serial matches, no count
    ''' row, a completed serial fill, and no barcode row. Each Exit Sub inside the Try still passes
    ''' through the Finally block, and the auto-add after the Try is reached only when the barcode
    ''' path runs to its end.
    ''' </summary>
    Private Sub LookupBarcode()
        ' A blank or whitespace-only code does nothing: no flag is set, no handler is touched and
        ' no query runs.
        If Trim(CodeTextBox.Text) <> "" Then
            ' Both flags are set to True before the lookup starts, and this method never sets them
            ' back.
            IsTabNavigating = True
            IsListSuppressed = True


            ' Setting ItemTextBox.Text below must not run FilterProductSuggestions, so the handler
            ' is detached for the whole lookup. It is re-attached however the lookup ends, also
            ' when it fails.
            RemoveHandler ItemTextBox.TextChanged, AddressOf FilterProductSuggestions

            ' ClearForm runs before the connection opens and before any field is written, so every
            ' value shown afterwards comes from this lookup. Fields the lookup does not set keep
            ' whatever ClearForm leaves in them.
            ClearForm()

            ' The connection stays open across all queries. The reader and then the connection
            ' are closed however the lookup ends, also when it fails.
            _connection.Open()
            ' Starting at Nothing lets the Finally block tell whether any query got as far as
            ' returning a reader before the Try was left.
            Dim reader As SqlCeDataReader = Nothing
            ' Everything from the first query to the last fill sits in this Try, so the Finally
            ' block runs for each early Exit Sub as well as for the normal end.
            Try

            'Check for non unique serial number
            Dim query As String = "Select Count(ProductId) as Expr1 from StockSerials where SerialNo like @SearchWord and Deleted = 0 and (AccountType = 'PURCHASE' or AccountType = 'STOCK ADJUSTMENT CREDIT') and (Not AccountType = 'STOCK ADJUSTMENT DEBIT' OR Not AccountType = 'PURCHASE RETURN')"
            ' The count uses the same filter and pattern as the row query further down, so it is
            ' the number of serial rows that query could return. In effect that is rows with
            ' Deleted = 0 and an AccountType of PURCHASE or STOCK ADJUSTMENT CREDIT.
            Dim command As New SqlCeCommand(query, _connection)
            ' The trailing % makes this a prefix match under LIKE: for a code of SN12, serials
            ' SN12 and SN123 both count. A % or _ typed into CodeTextBox also acts as a wildcard,
            ' because the text itself becomes the pattern.
            command.Parameters.AddWithValue("@SearchWord", Trim(CodeTextBox.Text) + "%")
            reader = command.ExecuteReader
            ' A COUNT query returns one row even when nothing matches, so the Else branch covers
            ' only a read that yields no row at all.
            If reader.Read Then
                ' A null count skips the check, and the code carries on to the row query as if the
                ' count were one or less.
                If reader.Item("Expr1") IsNot DBNull.Value Then
                    Dim serialCount As Integer = 0
                    ' The count is read as text and converted to Integer implicitly on assignment.
                    serialCount = reader.Item("Expr1").ToString()

                    ' Only a count above one hands the choice to the user. A count of 0 or 1 goes
                    ' on to read the row directly, and with 0 the row query finds nothing and
                    ' control moves on to the barcode lookup.
                    If serialCount > 1 Then

                        ' The trimmed code is stored in _invoiceDate and _isPaid is set to True
                        ' before SelectItemForm is shown.
                        _invoiceDate = Trim(CodeTextBox.Text)

                        _isPaid = True

                        ' Show(Me) opens the chooser modeless with this form as owner. This method
                        ' therefore does not wait for a choice, and no entry field is filled on
                        ' this path.
                        My.Forms.SelectItemForm.Show(Me)


                        ' The reader and connection are closed and the item-name handler attached
                        ' before leaving. The Finally block then closes both again and repeats the
                        ' detach and attach of the handler.
                        reader.Close()
                        _connection.Close()

                        ' Once the handler is attached, FilterProductSuggestions runs again for
                        ' later edits to ItemTextBox.
                        AddHandler ItemTextBox.TextChanged, AddressOf FilterProductSuggestions

                        Exit Sub

                    End If
                End If
            Else
                ' Without a count row the lookup ends with nothing filled and no barcode lookup.
                reader.Close()
                _connection.Close()

                AddHandler ItemTextBox.TextChanged, AddressOf FilterProductSuggestions

                Exit Sub
            End If
            ' The count reader is closed here so the variable can take the next reader; the
            ' Finally block closes only the reader held when it runs.
            reader.Close()

            ' These hold values from the serial row and stay empty when a column is null. An empty
            ' salePrice later decides whether ProductMaster prices are used instead of serial or
            ' price-list ones.
            Dim serialNo As String = String.Empty
            Dim stockSerialId As String = String.Empty
            Dim salePrice As String = String.Empty
            Dim minSalePrice As String = String.Empty
            Dim mrp As String = String.Empty
            Dim taxRate As String = String.Empty
            ' imei1 and imei2 are used only when IMEI lines are added to the description.
            Dim imei1 As String = String.Empty
            Dim imei2 As String = String.Empty

            ' Same prefix pattern and filter as the count, now reading the columns. After a count
            ' of one, the first row read is the single matching serial.
            query = "Select Id, SerialNo, ProductId, SalePrice, MinSalePrice, MRP, SalePrice2, SalePrice3, IMEI1, IMEI2 from StockSerials where SerialNo like @SearchWord and Deleted = 0 and (AccountType = 'PURCHASE' or AccountType = 'STOCK ADJUSTMENT CREDIT') and (Not AccountType = 'STOCK ADJUSTMENT DEBIT' OR Not AccountType = 'PURCHASE RETURN')"
            ' A new command replaces the count command on the same open connection.
            command = New SqlCeCommand(query, _connection)
            command.Parameters.AddWithValue("@SearchWord", Trim(CodeTextBox.Text) + "%")

            reader = command.ExecuteReader

            ' No row here skips straight to the barcode lookup with every variable above still
            ' empty.
            If reader.Read Then
                ' Id becomes stockSerialId for ShowProductDetails. SerialNo keeps the full stored
                ' serial rather than the typed prefix.
                If reader.Item("Id") IsNot DBNull.Value Then stockSerialId = reader.Item("Id").ToString()
                If reader.Item("SerialNo") IsNot DBNull.Value Then serialNo = reader.Item("SerialNo").ToString()

                If reader.Item("IMEI1") IsNot DBNull.Value Then imei1 = reader.Item("IMEI1").ToString()
                If reader.Item("IMEI2") IsNot DBNull.Value Then imei2 = reader.Item("IMEI2").ToString()

                ' _priceCategory selects the stored price column: 0 uses SalePrice, 1 SalePrice2,
                ' 2 SalePrice3, and any other value falls back to SalePrice. Every price step
                ' below uses the same mapping.
                Select Case _priceCategory
                    Case 0
                        ' Serial sale prices pass through AppUtilities.FormatAmount as soon as
                        ' they are read.
                        If reader.Item("SalePrice") IsNot DBNull.Value Then salePrice = AppUtilities.FormatAmount(reader.Item("SalePrice"))
                    Case 1
                        If reader.Item("SalePrice2") IsNot DBNull.Value Then salePrice = AppUtilities.FormatAmount(reader.Item("SalePrice2"))
                    Case 2
                        If reader.Item("SalePrice3") IsNot DBNull.Value Then salePrice = AppUtilities.FormatAmount(reader.Item("SalePrice3"))
                    Case Else
                        If reader.Item("SalePrice") IsNot DBNull.Value Then salePrice = AppUtilities.FormatAmount(reader.Item("SalePrice"))
                End Select

                ' MinSalePrice and MRP keep the raw column text here. minSalePrice is formatted
                ' later in the price branches, and mrp stays raw until it reaches the MRP box.
                If reader.Item("MinSalePrice") IsNot DBNull.Value Then minSalePrice = reader.Item("MinSalePrice").ToString()
                If reader.Item("MRP") IsNot DBNull.Value Then mrp = reader.Item("MRP").ToString()

                ' The product price list is used only when the serial row gave no price for the
                ' category and DashboardForm.UseProductPriceList is on. GetProductPrices is read
                ' at indexes 0 to 4, so its array must have at least five elements. Nothing is
                ' taken from it unless element 2 is non-empty.
                If salePrice = String.Empty Then
                    If My.Forms.DashboardForm.UseProductPriceList = True Then
                        ' The ProductId of the serial row is passed as text to look up its list
                        ' prices.
                        Dim prices() As String = BillingData.GetProductPrices(reader.Item("ProductId").ToString())
                        If prices(2) <> String.Empty Then
                            ' When the list applies, MRP and minimum price come from elements 0
                            ' and 1. An empty element clears the value read from the serial row
                            ' instead of keeping it.
                            If prices(0) <> String.Empty Then mrp = prices(0) Else mrp = String.Empty
                            If prices(1) <> String.Empty Then minSalePrice = prices(1) Else minSalePrice = String.Empty
                            ' Element 2 feeds category 0 and unknown categories, and elements 3
                            ' and 4 feed categories 1 and 2. Those two may be empty even when
                            ' element 2 is not; salePrice then stays empty and ProductMaster
                            ' supplies it.
                            Select Case _priceCategory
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
                End If

                ' A null ProductId skips the product step and falls through to the barcode lookup.
                If reader.Item("ProductId") IsNot DBNull.Value Then

                    ' Only products with InternalProduct = 0 and Status = 1 are found. If the
                    ' serial's product fails either test, nothing is filled here and the code is
                    ' tried as a barcode.
                    query = "Select Id, ProductName, SalePrice, UoM, SaleDiscount, Description, SerialTracking, MinSalePrice, MRP, SalePrice2, SalePrice3, CessRate, IgstRate, SecondUnit from ProductMaster where InternalProduct = 0 and Status = 1 and Id = @ProductId"
                    Dim productCommand As New SqlCeCommand(query, _connection)
                    ' ProductId is bound to the parameter before the serial reader is closed,
                    ' because the serial row can't be read once the variable moves to the product
                    ' query.
                    productCommand.Parameters.AddWithValue("@ProductId", reader.Item("ProductId"))
                    reader.Close()
                    reader = productCommand.ExecuteReader

                    ' With no product row, control drops to the reader close after this block and
                    ' on to the barcode lookup.
                    If reader.Read Then
                        If reader.Item("ProductName") IsNot DBNull.Value Then

                            ' Removing a handler that is not attached does nothing, so the name
                            ' change below cannot run FilterProductSuggestions. A null ProductName
                            ' leaves ItemTextBox as ClearForm set it.
                            RemoveHandler ItemTextBox.TextChanged, AddressOf FilterProductSuggestions
                            ItemTextBox.Text = reader.Item("ProductName").ToString()

                        End If

                        ' ProcessItemLookup is detached while the unit list and text are set so it
                        ' does not run for these programmatic changes. It is attached again once
                        ' the unit is in place.
                        RemoveHandler UomComboBox.SelectedIndexChanged, AddressOf ProcessItemLookup
                        ' With Defaults.ShowLogo on, the unit list is rebuilt from UoM and
                        ' SecondUnit. DataSource must be cleared first, because a bound ComboBox
                        ' does not allow its Items to be changed.
                        If Defaults.ShowLogo = True Then
                            UomComboBox.DataSource = Nothing
                            UomComboBox.Items.Clear()
                            If reader.Item("UoM") IsNot DBNull.Value Then
                                ' The first unit is added and shown as the text. SecondUnit is
                                ' added after it but not selected, so the list ends with one or
                                ' two entries, or none when both are null.
                                UomComboBox.Items.Add(reader.Item("UoM").ToString())
                                UomComboBox.Text = reader.Item("UoM").ToString()
                            End If

                            If reader.Item("SecondUnit") IsNot DBNull.Value Then
                                UomComboBox.Items.Add(reader.Item("SecondUnit").ToString())
                            End If
                            ' _firstUnitPricesSaved is reset in both branches, so every newly
                            ' looked-up product starts with it False.
                            _firstUnitPricesSaved = False
                        Else
                            ' Without ShowLogo only the unit text is set or cleared, and the
                            ' existing list is left as it is.
                            If reader.Item("UoM") IsNot DBNull.Value Then
                                UomComboBox.Text = reader.Item("UoM").ToString()
                            Else
                                UomComboBox.Text = ""
                            End If
                            _firstUnitPricesSaved = False
                        End If
                        AddHandler UomComboBox.SelectedIndexChanged, AddressOf ProcessItemLookup

                        ' The category is found by product Id and the item type by the name now in
                        ' ItemTextBox. Both matter only for the Apparel and Footwear rate
                        ' overrides.
                        Dim productCategory As String = BillingData.GetProductType(reader.Item("Id").ToString())
                        Dim itemType As String = BillingData.GetProductTypeByName(ItemTextBox.Text)

                        ' An empty salePrice means neither the serial row nor the price list gave
                        ' a price, so minimum and sale prices come from ProductMaster. Otherwise
                        ' the Else branch converts the values already held.
                        If salePrice = String.Empty Then

                            ' MRP from ProductMaster replaces the serial value only when the
                            ' column is non-null.
                            If reader.Item("MRP") IsNot DBNull.Value Then mrp = reader.Item("MRP").ToString()

                            ' minSalePrice is recomputed only when ProductMaster has a
                            ' MinSalePrice. A null keeps the serial or list value, unconverted.
                            If reader.Item("MinSalePrice") IsNot DBNull.Value Then

                                ' Non GST and Bill of Supply invoices keep stored amounts
                                ' unchanged; every other type, GST included, goes through the tax
                                ' handling. TypeComboBox must have a selected item, since ToString
                                ' is called on it.
                                If TypeComboBox.SelectedItem.ToString() = "Non GST" Or TypeComboBox.SelectedItem.ToString() = "Bill of Supply" Then
                                    minSalePrice = AppUtilities.FormatAmount(reader.Item("MinSalePrice"))

                                Else
                                    ' When DashboardForm.SalePriceExcludesTax is set, stored
                                    ' prices are already without tax and are only formatted.
                                    If My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                                        minSalePrice = AppUtilities.FormatAmount(reader.Item("MinSalePrice"))

                                    Else
                                        ' Otherwise the stored price includes tax, and element 2
                                        ' of the product's tax-rate array is the rate removed from
                                        ' it.
                                        Dim taxRates = BillingData.GetProductTaxRatesByName(reader.Item("ProductName").ToString())
                                        Dim applicableRate As String = taxRates(2)

                                        ' The override applies only when the item type is Product.
                                        ' For Apparel or Footwear with a price limit set, a stored
                                        ' price at or below the limit switches to that category's
                                        ' rate. For example, with ApparelPriceLimit 1000 and
                                        ' ApparelTaxRate 5, an apparel price of 800 uses 5 instead
                                        ' of the product's rate. The comparison uses the
                                        ' tax-inclusive stored price, and Val reads only the
                                        ' leading number of the limit text.
                                        If itemType = "Product" Then
                                            Select Case productCategory
                                                Case "Apparel"
                                                    If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty Then
                                                        If Convert.ToDouble(CDec(reader.Item("MinSalePrice"))) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                                            applicableRate = My.Forms.DashboardForm.ApparelTaxRate
                                                        End If
                                                    End If
                                                Case "Footwear"
                                                    If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty Then
                                                        If Convert.ToDouble(CDec(reader.Item("MinSalePrice"))) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                                            applicableRate = My.Forms.DashboardForm.FootwearTaxRate
                                                        End If
                                                    End If
                                            End Select
                                        End If

                                        ' Tax is backed out by dividing by 1 plus the rate as a
                                        ' fraction. Rate 18 on a stored 1180 gives 1180 / 1.18 =
                                        ' 1000.00; the override example of 800 at 5 gives
                                        ' 761.904…, shown as 761.90. An empty rate leaves the
                                        ' stored amount as it is.
                                        If applicableRate <> "" Then
                                            ' The rate text is converted to Decimal implicitly, so
                                            ' a non-empty rate has to be numeric.
                                            Dim divisor As Decimal = applicableRate
                                            divisor = divisor / 100
                                            divisor = 1 + divisor
                                            divisor = CDec(reader.Item("MinSalePrice")) / divisor
                                            ' Format rounds to two decimals before FormatAmount
                                            ' gets the value.
                                            minSalePrice = AppUtilities.FormatAmount(Format(divisor, "0.00"))
                                        Else
                                            minSalePrice = AppUtilities.FormatAmount(reader.Item("MinSalePrice"))
                                        End If
                                    End If
                                End If
                            End If


                            ' The sale price follows the same three-way rule as the minimum price
                            ' and goes straight into SalePriceTextBox. On the GST side taxRate is
                            ' set to the rate used to back out the price, so ItemTaxBox later
                            ' shows that rate, including any Apparel or Footwear override.
                            Select Case _priceCategory
                                Case 0
                                    ' A null price for the category leaves SalePriceTextBox as
                                    ' ClearForm left it and taxRate unset in this case.
                                    If reader.Item("SalePrice") IsNot DBNull.Value Then
                                        If TypeComboBox.SelectedItem.ToString() = "Non GST" Or TypeComboBox.SelectedItem.ToString() = "Bill of Supply" Then
                                            SalePriceTextBox.Text = AppUtilities.FormatAmount(reader.Item("SalePrice"))

                                        Else
                                            If My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                                                SalePriceTextBox.Text = AppUtilities.FormatAmount(reader.Item("SalePrice"))
                                                ' With tax-exclusive prices nothing is divided, but
                                                ' the product's own rate is still recorded for
                                                ' ItemTaxBox. The Apparel and Footwear overrides are
                                                ' not applied on this branch.
                                                taxRate = BillingData.GetProductTaxRatesByName(reader.Item("ProductName").ToString())(2)
                                            Else
                                                Dim applicableRate As String = BillingData.GetProductTaxRatesByName(reader.Item("ProductName").ToString())(2)

                                                If itemType = "Product" Then
                                                    Select Case productCategory
                                                        Case "Apparel"
                                                            If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty Then
                                                                If Convert.ToDouble(CDec(reader.Item("SalePrice"))) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                                                    applicableRate = My.Forms.DashboardForm.ApparelTaxRate
                                                                End If
                                                            End If
                                                        Case "Footwear"
                                                            If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty Then
                                                                If Convert.ToDouble(CDec(reader.Item("SalePrice"))) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                                                    applicableRate = My.Forms.DashboardForm.FootwearTaxRate
                                                                End If
                                                            End If
                                                    End Select
                                                End If

                                                ' taxRate takes the rate before the empty check, so
                                                ' the same value, empty or not, reaches ItemTaxBox.
                                                taxRate = applicableRate
                                                If applicableRate <> "" Then
                                                    Dim divisor As Decimal = applicableRate
                                                    divisor = divisor / 100
                                                    divisor = 1 + divisor
                                                    divisor = CDec(reader.Item("SalePrice")) / divisor
                                                    SalePriceTextBox.Text = AppUtilities.FormatAmount(Format(divisor, "0.00"))
                                                Else
                                                    SalePriceTextBox.Text = AppUtilities.FormatAmount(reader.Item("SalePrice"))
                                                End If
                                            End If
                                        End If
                                    End If
                                ' Category 1 reads SalePrice2. Unlike category 0 and the fallback,
                                ' a null SalePrice2 on a GST invoice still records the product's
                                ' tax rate while the price stays unset.
                                Case 1
                                    If reader.Item("SalePrice2") IsNot DBNull.Value Then
                                        If TypeComboBox.SelectedItem.ToString() = "Non GST" Or TypeComboBox.SelectedItem.ToString() = "Bill of Supply" Then
                                            SalePriceTextBox.Text = AppUtilities.FormatAmount(reader.Item("SalePrice2"))
                                        Else
                                            If My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                                                SalePriceTextBox.Text = AppUtilities.FormatAmount(reader.Item("SalePrice2"))
                                                taxRate = BillingData.GetProductTaxRatesByName(reader.Item("ProductName").ToString())(2)
                                            Else
                                                Dim applicableRate As String = BillingData.GetProductTaxRatesByName(reader.Item("ProductName").ToString())(2)

                                                If itemType = "Product" Then
                                                    Select Case productCategory
                                                        Case "Apparel"
                                                            If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty Then
                                                                ' The override limit is compared with SalePrice2
                                                                ' itself, the price actually shown.
                                                                If Convert.ToDouble(CDec(reader.Item("SalePrice2"))) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                                                    applicableRate = My.Forms.DashboardForm.ApparelTaxRate
                                                                End If
                                                            End If
                                                        Case "Footwear"
                                                            If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty Then
                                                                If Convert.ToDouble(CDec(reader.Item("SalePrice2"))) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                                                    applicableRate = My.Forms.DashboardForm.FootwearTaxRate
                                                                End If
                                                            End If
                                                    End Select
                                                End If

                                                taxRate = applicableRate
                                                If applicableRate <> "" Then
                                                    Dim divisor As Decimal = applicableRate
                                                    divisor = divisor / 100
                                                    divisor = 1 + divisor
                                                    divisor = CDec(reader.Item("SalePrice2")) / divisor
                                                    SalePriceTextBox.Text = AppUtilities.FormatAmount(Format(divisor, "0.00"))
                                                Else
                                                    SalePriceTextBox.Text = AppUtilities.FormatAmount(reader.Item("SalePrice2"))
                                                End If
                                            End If
                                        End If
                                    Else
                                        If TypeComboBox.SelectedItem.ToString() = "GST" Then
                                            taxRate = BillingData.GetProductTaxRatesByName(reader.Item("ProductName").ToString())(2)
                                        End If
                                    End If
                                ' Category 2 mirrors category 1 with SalePrice3, including
                                ' recording the product rate on a GST invoice when SalePrice3 is
                                ' null.
                                Case 2
                                    If reader.Item("SalePrice3") IsNot DBNull.Value Then
                                        If TypeComboBox.SelectedItem.ToString() = "Non GST" Or TypeComboBox.SelectedItem.ToString() = "Bill of Supply" Then
                                            SalePriceTextBox.Text = AppUtilities.FormatAmount(reader.Item("SalePrice3"))

                                        Else
                                            If My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                                                SalePriceTextBox.Text = AppUtilities.FormatAmount(reader.Item("SalePrice3"))
                                                taxRate = BillingData.GetProductTaxRatesByName(reader.Item("ProductName").ToString())(2)
                                            Else
                                                Dim applicableRate As String = BillingData.GetProductTaxRatesByName(reader.Item("ProductName").ToString())(2)

                                                If itemType = "Product" Then
                                                    Select Case productCategory
                                                        Case "Apparel"
                                                            If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty Then
                                                                If Convert.ToDouble(CDec(reader.Item("SalePrice3"))) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                                                    applicableRate = My.Forms.DashboardForm.ApparelTaxRate
                                                                End If
                                                            End If
                                                        Case "Footwear"
                                                            If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty Then
                                                                If Convert.ToDouble(CDec(reader.Item("SalePrice3"))) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                                                    applicableRate = My.Forms.DashboardForm.FootwearTaxRate
                                                                End If
                                                            End If
                                                    End Select
                                                End If

                                                taxRate = applicableRate
                                                If applicableRate <> "" Then
                                                    Dim divisor As Decimal = applicableRate
                                                    divisor = divisor / 100
                                                    divisor = 1 + divisor
                                                    divisor = CDec(reader.Item("SalePrice3")) / divisor
                                                    SalePriceTextBox.Text = AppUtilities.FormatAmount(Format(divisor, "0.00"))
                                                Else
                                                    SalePriceTextBox.Text = AppUtilities.FormatAmount(reader.Item("SalePrice3"))
                                                End If
                                            End If
                                        End If
                                    Else
                                        If TypeComboBox.SelectedItem.ToString() = "GST" Then
                                            taxRate = BillingData.GetProductTaxRatesByName(reader.Item("ProductName").ToString())(2)
                                        End If
                                    End If

                                ' Any other category value is priced from SalePrice in the same
                                ' way as category 0.
                                Case Else
                                    If reader.Item("SalePrice") IsNot DBNull.Value Then
                                        If TypeComboBox.SelectedItem.ToString() = "Non GST" Or TypeComboBox.SelectedItem.ToString() = "Bill of Supply" Then
                                            SalePriceTextBox.Text = AppUtilities.FormatAmount(reader.Item("SalePrice"))

                                        Else
                                            If My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                                                SalePriceTextBox.Text = AppUtilities.FormatAmount(reader.Item("SalePrice"))
                                                taxRate = BillingData.GetProductTaxRatesByName(reader.Item("ProductName").ToString())(2)
                                            Else
                                                Dim applicableRate As String = BillingData.GetProductTaxRatesByName(reader.Item("ProductName").ToString())(2)

                                                If itemType = "Product" Then
                                                    Select Case productCategory
                                                        Case "Apparel"
                                                            If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty Then
                                                                If Convert.ToDouble(CDec(reader.Item("SalePrice"))) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                                                    applicableRate = My.Forms.DashboardForm.ApparelTaxRate
                                                                End If
                                                            End If
                                                        Case "Footwear"
                                                            If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty Then
                                                                If Convert.ToDouble(CDec(reader.Item("SalePrice"))) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                                                    applicableRate = My.Forms.DashboardForm.FootwearTaxRate
                                                                End If
                                                            End If
                                                    End Select
                                                End If

                                                taxRate = applicableRate
                                                If applicableRate <> "" Then
                                                    Dim divisor As Decimal = applicableRate
                                                    divisor = divisor / 100
                                                    divisor = 1 + divisor
                                                    divisor = CDec(reader.Item("SalePrice")) / divisor
                                                    SalePriceTextBox.Text = AppUtilities.FormatAmount(Format(divisor, "0.00"))
                                                Else
                                                    SalePriceTextBox.Text = AppUtilities.FormatAmount(reader.Item("SalePrice"))
                                                End If
                                            End If
                                        End If
                                    End If


                            End Select

                        Else

                            ' This branch converts prices already held from the serial row or
                            ' price list. The minimum price follows the same tax rule but is read
                            ' with Val because it is text here; for example, a held 590 at rate 18
                            ' becomes 590 / 1.18 = 500.00.
                            If minSalePrice <> String.Empty Then
                                If TypeComboBox.SelectedItem.ToString() = "Non GST" Or TypeComboBox.SelectedItem.ToString() = "Bill of Supply" Then
                                    minSalePrice = AppUtilities.FormatAmount(Val(minSalePrice))

                                Else
                                    If My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                                        minSalePrice = AppUtilities.FormatAmount(Val(minSalePrice))

                                    Else
                                        ' The rate is looked up by the name from the current
                                        ' ProductMaster row.
                                        Dim applicableRate As String = BillingData.GetProductTaxRatesByName(reader.Item("ProductName").ToString())(2)

                                        If itemType = "Product" Then
                                            Select Case productCategory
                                                Case "Apparel"
                                                    If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty Then
                                                        ' The limit test converts the held text with CDec,
                                                        ' so it must parse as a number.
                                                        If Convert.ToDouble(CDec(minSalePrice)) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                                            applicableRate = My.Forms.DashboardForm.ApparelTaxRate
                                                        End If
                                                    End If
                                                Case "Footwear"
                                                    If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty Then
                                                        If Convert.ToDouble(CDec(minSalePrice)) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                                            applicableRate = My.Forms.DashboardForm.FootwearTaxRate
                                                        End If
                                                    End If
                                            End Select
                                        End If

                                        If applicableRate <> "" Then
                                            Dim divisor As Decimal = applicableRate
                                            divisor = divisor / 100
                                            divisor = 1 + divisor
                                            divisor = CDec(Val(minSalePrice)) / divisor
                                            minSalePrice = AppUtilities.FormatAmount(Format(divisor, "0.00"))
                                        Else
                                            ' With an empty rate, the held text is formatted
                                            ' directly rather than through Val.
                                            minSalePrice = AppUtilities.FormatAmount(minSalePrice)
                                        End If
                                    End If
                                End If
                            End If

                            ' For non-GST types the held sale price is only formatted into
                            ' SalePriceTextBox. For other types salePrice is converted first, and
                            ' the box is filled once at the end of the branch.
                            If TypeComboBox.SelectedItem.ToString() = "Non GST" Or TypeComboBox.SelectedItem.ToString() = "Bill of Supply" Then
                                SalePriceTextBox.Text = AppUtilities.FormatAmount(salePrice)

                            Else
                                If My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                                    ' Tax-exclusive prices keep their value, but taxRate still
                                    ' records the product rate for ItemTaxBox.
                                    salePrice = AppUtilities.FormatAmount(salePrice)
                                    taxRate = BillingData.GetProductTaxRatesByName(reader.Item("ProductName").ToString())(2)
                                Else
                                    Dim applicableRate As String = BillingData.GetProductTaxRatesByName(reader.Item("ProductName").ToString())(2)

                                    If itemType = "Product" Then
                                        Select Case productCategory
                                            Case "Apparel"
                                                If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty Then
                                                    If Convert.ToDouble(CDec(salePrice)) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                                        applicableRate = My.Forms.DashboardForm.ApparelTaxRate
                                                    End If
                                                End If
                                            Case "Footwear"
                                                If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty Then
                                                    If Convert.ToDouble(CDec(salePrice)) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                                        applicableRate = My.Forms.DashboardForm.FootwearTaxRate
                                                    End If
                                                End If
                                        End Select
                                    End If

                                    ' As in the ProductMaster branches, taxRate takes the rate
                                    ' before the division, even when it is empty.
                                    taxRate = applicableRate
                                    If applicableRate <> "" Then
                                        Dim divisor As Decimal = applicableRate
                                        divisor = divisor / 100
                                        divisor = 1 + divisor
                                        ' CDec reads the held salePrice text, which has already
                                        ' passed through FormatAmount when it came from the serial
                                        ' row, so that text must still convert to Decimal.
                                        divisor = CDec(salePrice) / divisor
                                        salePrice = AppUtilities.FormatAmount(Format(divisor, "0.00"))
                                    Else
                                        salePrice = AppUtilities.FormatAmount(salePrice)
                                    End If
                                End If

                                ' FormatAmount runs on a value that the branches just above have
                                ' already formatted.
                                SalePriceTextBox.Text = AppUtilities.FormatAmount(salePrice)
                            End If

                        End If


                        ' A null SaleDiscount empties the discount box rather than leaving an
                        ' earlier value in it.
                        If reader.Item("SaleDiscount") IsNot DBNull.Value Then
                            ProductDiscountBox.Text = AppUtilities.FormatAmount(reader.Item("SaleDiscount"))
                        Else
                            ProductDiscountBox.Text = ""
                        End If

                        ' The product description is written first, and IMEI lines may then be
                        ' added to it.
                        If reader.Item("Description") IsNot DBNull.Value Then
                            ProductDescriptionBox.Text = reader.Item("Description").ToString()
                        Else
                            ProductDescriptionBox.Text = ""
                        End If

                        ' IMEI text is added only when Defaults.SerialLabel is exactly "Serial No"
                        ' and DashboardForm.ImeiTrackingEnabled is on. With an empty description
                        ' and IMEIs A and B, the result is "IMEI : A", a line break, then "IMEI :
                        ' B", with no blank first line. With a description such as Blue, each IMEI
                        ' present goes on a new line after it.
                        If Defaults.SerialLabel = "Serial No" Then
                            If My.Forms.DashboardForm.ImeiTrackingEnabled = True Then

                                If ProductDescriptionBox.Text = "" Then

                                    If imei1 <> String.Empty Then
                                        ' Without a description, the first IMEI present becomes
                                        ' the first line.
                                        ProductDescriptionBox.Text = "IMEI : " + imei1
                                    End If

                                    If imei2 <> String.Empty Then
                                        If imei1 <> String.Empty Then
                                            ProductDescriptionBox.Text += Environment.NewLine + "IMEI : " + imei2
                                        Else
                                            ProductDescriptionBox.Text = "IMEI : " + imei2
                                        End If
                                    End If
                                Else
                                    If imei1 <> String.Empty Then
                                        ' With a description, each IMEI starts on a new line after
                                        ' the existing text.
                                        ProductDescriptionBox.Text += Environment.NewLine + "IMEI : " + imei1
                                    End If

                                    If imei2 <> String.Empty Then
                                        ProductDescriptionBox.Text += Environment.NewLine + "IMEI : " + imei2
                                    End If
                                End If

                            End If
                        End If


                        ' The box gets the full serial from the row, which can be longer than the
                        ' typed prefix.
                        SerialNumberBox.Text = serialNo
                        ' Quantity defaults to 1 only when the box is blank; a quantity already
                        ' typed stays for this item.
                        If Trim(QtyTextBox.Text) = "" Then
                            QtyTextBox.Text = "1"
                        End If

                        ' The line total is quantity times the shown price, less a percentage
                        ' discount: quantity 2, price 500 and discount 10 give 1000 - 100 = 900. A
                        ' quantity of zero or below shows 0 instead. Val reads only the leading
                        ' number in each box's text.
                        Dim lineTotal As Decimal = 0
                        If Val(QtyTextBox.Text) <= 0 Then
                            TotalPriceBox.Text = AppUtilities.FormatAmount(lineTotal)
                        Else
                            lineTotal = Val(QtyTextBox.Text) * Val(SalePriceTextBox.Text)

                            Dim discountAmount As Decimal = 0

                            ' A discount of zero or below is skipped, so it can never raise the
                            ' total.
                            If Val(ProductDiscountBox.Text) > 0 Then
                                discountAmount = (lineTotal * Val(ProductDiscountBox.Text)) / 100
                            End If

                            lineTotal = lineTotal - discountAmount
                            TotalPriceBox.Text = AppUtilities.FormatAmount(Decimal.Round(lineTotal, 2))
                            TotalPriceBox.Text = AppUtilities.FormatAmount(lineTotal)
                        End If

                        ' Cess is filled only when DashboardForm.GstCessEnabled is on, the invoice
                        ' is GST and CessRate is not null. Val turns the rate into a number, which
                        ' is written back as text.
                        If My.Forms.DashboardForm.GstCessEnabled = True Then
                            If TypeComboBox.SelectedItem.ToString() = "GST" Then
                                If reader.Item("CessRate") IsNot DBNull.Value Then
                                    CessBox.Text = Val(reader.Item("CessRate"))
                                End If
                            End If
                        End If
                        ' On a GST invoice ItemTaxBox shows the recorded taxRate, read with Val
                        ' and then formatted.
                        If TypeComboBox.SelectedItem.ToString() = "GST" Then
                            ItemTaxBox.Text = AppUtilities.FormatAmount(Val(taxRate))
                        End If

                        ' Focus moves to the unit box so the unit can be checked or changed next.
                        UomComboBox.Focus()

                        ' The item-name handler is attached again here, after every programmatic
                        ' change to ItemTextBox on this path.
                        AddHandler ItemTextBox.TextChanged, AddressOf FilterProductSuggestions

                        ' A whole-number MRP is shown without decimals: 250.00 gives 250. 249.50
                        ' keeps its text, because CInt rounds it to 250, which differs from Val's
                        ' 249.5. CInt needs convertible text, so a non-empty MRP must be numeric.
                        If mrp <> String.Empty Then
                            If Val(mrp) = CInt(mrp) Then
                                MrpTextBox.Text = CInt(mrp)
                            Else
                                MrpTextBox.Text = mrp
                            End If
                        Else
                            ' An empty MRP leaves the MRP box blank.
                            MrpTextBox.Text = mrp
                        End If

                        ' _lastMinSalePrice keeps the minimum price worked out for this item, net
                        ' of tax where that applied.
                        _lastMinSalePrice = minSalePrice

                        ' ShowProductDetails gets "STOCK SERIALS" and the serial row's Id,
                        ' together with MRP, minimum price and the trimmed unit. The barcode path
                        ' passes "PRODUCT MASTER" and an empty serial Id in the same places.
                        ShowProductDetails(reader.Item("Id").ToString(), "STOCK SERIALS", stockSerialId, mrp, minSalePrice, Trim(UomComboBox.Text), "1")

                        ' The code box is emptied so the next scan starts from a blank field.
                        CodeTextBox.Text = ""

                        ' Reader and connection are closed before the simulated click, so the Add
                        ' button's handler runs while this lookup holds neither open.
                        reader.Close()
                        _connection.Close()
                        ' With DashboardForm.AutoAddItem on, _allowItemTag is set and the Add
                        ' button clicked, so the filled line is submitted without a manual click.
                        If My.Forms.DashboardForm.AutoAddItem = True Then
                            _allowItemTag = True
                            AddButton.PerformClick()
                        End If
                        ' Leaving here skips the auto-add after the Try block, so the same item is
                        ' not added twice; the Finally block still runs.
                        Exit Sub
                    End If
                End If
            End If
            ' Reached when the serial row was missing, had no ProductId, or its product did not
            ' pass the ProductMaster filter; the code is now tried as a saved barcode.
            reader.Close()


            ' The barcode must equal BarcodeId exactly. If several rows share it, TOP 1 with ORDER
            ' BY ID DESC takes the one with the highest ID.
            query = "Select TOP 1 ProductId from BarcodeAutoSaved where BarcodeId = @SearchWord ORDER BY ID DESC"
            command = New SqlCeCommand(query, _connection)
            ' Here the trimmed code is passed without %, matching the equality test in the query.
            command.Parameters.AddWithValue("@SearchWord", Trim(CodeTextBox.Text))
            reader = command.ExecuteReader
            If reader.Read Then
                If reader.Item("ProductId") IsNot DBNull.Value Then

                    query = "Select Id, ProductName, SalePrice, UoM, SaleDiscount, Description, SerialTracking, MinSalePrice, MRP, SalePrice2, SalePrice3, CessRate, IgstRate, SecondUnit from ProductMaster where InternalProduct = 0 and Status = 1 and Id = @ProductId"
                    Dim productCommand As New SqlCeCommand(query, _connection)
                    ' As on the serial path, ProductId is bound before the barcode reader is
                    ' closed and replaced.
                    productCommand.Parameters.AddWithValue("@ProductId", reader.Item("ProductId"))
                    reader.Close()
                    reader = productCommand.ExecuteReader

                    ' The fill below mirrors the serial path except that no serial prices exist.
                    ' ProductMaster supplies every price, and no serial number or IMEI line is
                    ' written.
                    If reader.Read Then
                        If reader.Item("ProductName") IsNot DBNull.Value Then

                            ' Here the handler is detached and attached again around this single
                            ' assignment.
                            RemoveHandler ItemTextBox.TextChanged, AddressOf FilterProductSuggestions
                            ItemTextBox.Text = reader.Item("ProductName").ToString()
                            AddHandler ItemTextBox.TextChanged, AddressOf FilterProductSuggestions

                        End If

                        ' Unit handling matches the serial path, with ProcessItemLookup held off
                        ' while the list and text change.
                        RemoveHandler UomComboBox.SelectedIndexChanged, AddressOf ProcessItemLookup
                        If Defaults.ShowLogo = True Then
                            UomComboBox.DataSource = Nothing
                            ' Items can only be cleared once DataSource has been set to Nothing.
                            UomComboBox.Items.Clear()
                            If reader.Item("UoM") IsNot DBNull.Value Then
                                UomComboBox.Items.Add(reader.Item("UoM").ToString())
                                UomComboBox.Text = reader.Item("UoM").ToString()
                            End If

                            If reader.Item("SecondUnit") IsNot DBNull.Value Then
                                UomComboBox.Items.Add(reader.Item("SecondUnit").ToString())
                            End If
                            _firstUnitPricesSaved = False
                        Else
                            If reader.Item("UoM") IsNot DBNull.Value Then
                                UomComboBox.Text = reader.Item("UoM").ToString()
                            Else
                                UomComboBox.Text = ""
                            End If
                            _firstUnitPricesSaved = False
                        End If
                        AddHandler UomComboBox.SelectedIndexChanged, AddressOf ProcessItemLookup

                        ' MRP comes only from ProductMaster on this path; a null leaves it empty.
                        If reader.Item("MRP") IsNot DBNull.Value Then mrp = reader.Item("MRP").ToString()

                        ' Category and item type drive the Apparel and Footwear overrides as on
                        ' the serial path.
                        Dim productCategory As String = BillingData.GetProductType(reader.Item("Id").ToString())
                        Dim itemType As String = BillingData.GetProductTypeByName(ItemTextBox.Text)

                        ' The minimum price follows the same tax rule using ProductMaster; a null
                        ' MinSalePrice leaves minSalePrice empty.
                        If reader.Item("MinSalePrice") IsNot DBNull.Value Then

                            If TypeComboBox.SelectedItem.ToString() = "Non GST" Or TypeComboBox.SelectedItem.ToString() = "Bill of Supply" Then
                                minSalePrice = AppUtilities.FormatAmount(reader.Item("MinSalePrice"))

                            Else
                                If My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                                    minSalePrice = AppUtilities.FormatAmount(reader.Item("MinSalePrice"))
                                Else
                                    ' Element 2 of the product's tax-rate array is the default
                                    ' rate, unless an override replaces it.
                                    Dim applicableRate As String = BillingData.GetProductTaxRatesByName(reader.Item("ProductName").ToString())(2)

                                    If itemType = "Product" Then
                                        Select Case productCategory
                                            Case "Apparel"
                                                If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty Then
                                                    If Convert.ToDouble(CDec(reader.Item("MinSalePrice"))) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                                        applicableRate = My.Forms.DashboardForm.ApparelTaxRate
                                                    End If
                                                End If
                                            Case "Footwear"
                                                If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty Then
                                                    If Convert.ToDouble(CDec(reader.Item("MinSalePrice"))) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                                        applicableRate = My.Forms.DashboardForm.FootwearTaxRate
                                                    End If
                                                End If
                                        End Select
                                    End If

                                    ' For example, MinSalePrice 105 at rate 5 gives 105 / 1.05 =
                                    ' 100.00.
                                    If applicableRate <> "" Then
                                        Dim divisor As Decimal = applicableRate
                                        divisor = divisor / 100
                                        divisor = 1 + divisor

                                        divisor = CDec(reader.Item("MinSalePrice")) / divisor
                                        minSalePrice = AppUtilities.FormatAmount(Format(divisor, "0.00"))
                                    Else
                                        minSalePrice = AppUtilities.FormatAmount(reader.Item("MinSalePrice"))
                                    End If

                                End If
                            End If

                        End If

                        ' The sale price is chosen by _priceCategory exactly as in the serial
                        ' path's ProductMaster branch, and taxRate records the rate that applied.
                        Select Case _priceCategory
                            Case 0
                                If reader.Item("SalePrice") IsNot DBNull.Value Then
                                    If TypeComboBox.SelectedItem.ToString() = "Non GST" Or TypeComboBox.SelectedItem.ToString() = "Bill of Supply" Then
                                        SalePriceTextBox.Text = AppUtilities.FormatAmount(reader.Item("SalePrice"))

                                    Else
                                        If My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                                            SalePriceTextBox.Text = AppUtilities.FormatAmount(reader.Item("SalePrice"))
                                            taxRate = BillingData.GetProductTaxRatesByName(reader.Item("ProductName").ToString())(2)

                                        Else
                                            Dim applicableRate As String = BillingData.GetProductTaxRatesByName(reader.Item("ProductName").ToString())(2)

                                            If itemType = "Product" Then
                                                Select Case productCategory
                                                    Case "Apparel"
                                                        If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty Then
                                                            If Convert.ToDouble(CDec(reader.Item("SalePrice"))) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                                                applicableRate = My.Forms.DashboardForm.ApparelTaxRate
                                                            End If
                                                        End If
                                                    Case "Footwear"
                                                        If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty Then
                                                            If Convert.ToDouble(CDec(reader.Item("SalePrice"))) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                                                applicableRate = My.Forms.DashboardForm.FootwearTaxRate
                                                            End If
                                                        End If
                                                End Select
                                            End If

                                            ' Recorded before the empty check, so ItemTaxBox shows
                                            ' this rate whether or not a division happened.
                                            taxRate = applicableRate
                                            If applicableRate <> "" Then
                                                Dim divisor As Decimal = applicableRate
                                                divisor = divisor / 100
                                                divisor = 1 + divisor
                                                divisor = CDec(reader.Item("SalePrice")) / divisor
                                                SalePriceTextBox.Text = AppUtilities.FormatAmount(Format(divisor, "0.00"))
                                            Else
                                                SalePriceTextBox.Text = AppUtilities.FormatAmount(reader.Item("SalePrice"))
                                            End If
                                        End If
                                    End If

                                End If
                            Case 1
                                If reader.Item("SalePrice2") IsNot DBNull.Value Then
                                    If TypeComboBox.SelectedItem.ToString() = "Non GST" Or TypeComboBox.SelectedItem.ToString() = "Bill of Supply" Then
                                        SalePriceTextBox.Text = AppUtilities.FormatAmount(reader.Item("SalePrice2"))

                                    Else
                                        If My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                                            SalePriceTextBox.Text = AppUtilities.FormatAmount(reader.Item("SalePrice2"))
                                            taxRate = BillingData.GetProductTaxRatesByName(reader.Item("ProductName").ToString())(2)

                                        Else
                                            Dim applicableRate As String = BillingData.GetProductTaxRatesByName(reader.Item("ProductName").ToString())(2)

                                            If itemType = "Product" Then
                                                Select Case productCategory
                                                    Case "Apparel"
                                                        If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty Then
                                                            If Convert.ToDouble(CDec(reader.Item("SalePrice2"))) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                                                applicableRate = My.Forms.DashboardForm.ApparelTaxRate
                                                            End If
                                                        End If
                                                    Case "Footwear"
                                                        If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty Then
                                                            If Convert.ToDouble(CDec(reader.Item("SalePrice2"))) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                                                applicableRate = My.Forms.DashboardForm.FootwearTaxRate
                                                            End If
                                                        End If
                                                End Select
                                            End If

                                            taxRate = applicableRate

                                            If applicableRate <> "" Then
                                                Dim divisor As Decimal = applicableRate
                                                divisor = divisor / 100
                                                divisor = 1 + divisor
                                                divisor = CDec(reader.Item("SalePrice2")) / divisor
                                                SalePriceTextBox.Text = AppUtilities.FormatAmount(Format(divisor, "0.00"))
                                            Else
                                                SalePriceTextBox.Text = AppUtilities.FormatAmount(reader.Item("SalePrice2"))
                                            End If
                                        End If
                                    End If
                                Else
                                    ' With a null SalePrice2 on a GST invoice, only the product's
                                    ' rate is recorded and the price stays unset.
                                    If TypeComboBox.SelectedItem.ToString() = "GST" Then
                                        taxRate = BillingData.GetProductTaxRatesByName(reader.Item("ProductName").ToString())(2)
                                    End If
                                End If

                            Case 2
                                If reader.Item("SalePrice3") IsNot DBNull.Value Then
                                    If TypeComboBox.SelectedItem.ToString() = "Non GST" Or TypeComboBox.SelectedItem.ToString() = "Bill of Supply" Then
                                        SalePriceTextBox.Text = AppUtilities.FormatAmount(reader.Item("SalePrice3"))

                                    Else
                                        If My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                                            SalePriceTextBox.Text = AppUtilities.FormatAmount(reader.Item("SalePrice3"))
                                            taxRate = BillingData.GetProductTaxRatesByName(reader.Item("ProductName").ToString())(2)
                                        Else
                                            Dim applicableRate As String = BillingData.GetProductTaxRatesByName(reader.Item("ProductName").ToString())(2)

                                            If itemType = "Product" Then
                                                Select Case productCategory
                                                    Case "Apparel"
                                                        If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty Then
                                                            If Convert.ToDouble(CDec(reader.Item("SalePrice3"))) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                                                applicableRate = My.Forms.DashboardForm.ApparelTaxRate
                                                            End If
                                                        End If
                                                    Case "Footwear"
                                                        If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty Then
                                                            If Convert.ToDouble(CDec(reader.Item("SalePrice3"))) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                                                applicableRate = My.Forms.DashboardForm.FootwearTaxRate
                                                            End If
                                                        End If
                                                End Select
                                            End If

                                            taxRate = applicableRate

                                            If applicableRate <> "" Then
                                                Dim divisor As Decimal = applicableRate
                                                divisor = divisor / 100
                                                divisor = 1 + divisor
                                                divisor = CDec(reader.Item("SalePrice3")) / divisor
                                                SalePriceTextBox.Text = AppUtilities.FormatAmount(Format(divisor, "0.00"))
                                            Else
                                                SalePriceTextBox.Text = AppUtilities.FormatAmount(reader.Item("SalePrice3"))
                                            End If
                                        End If
                                    End If
                                Else
                                    ' With a null SalePrice3 on a GST invoice, only the product's
                                    ' rate is recorded and the price stays unset.
                                    If TypeComboBox.SelectedItem.ToString() = "GST" Then
                                        taxRate = BillingData.GetProductTaxRatesByName(reader.Item("ProductName").ToString())(2)
                                    End If
                                End If

                            ' Any other category value is priced from SalePrice, as category 0 is.
                            Case Else
                                If reader.Item("SalePrice") IsNot DBNull.Value Then
                                    If TypeComboBox.SelectedItem.ToString() = "Non GST" Or TypeComboBox.SelectedItem.ToString() = "Bill of Supply" Then
                                        SalePriceTextBox.Text = AppUtilities.FormatAmount(reader.Item("SalePrice"))

                                    Else
                                        If My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                                            SalePriceTextBox.Text = AppUtilities.FormatAmount(reader.Item("SalePrice"))
                                            taxRate = BillingData.GetProductTaxRatesByName(reader.Item("ProductName").ToString())(2)
                                        Else
                                            Dim applicableRate As String = BillingData.GetProductTaxRatesByName(reader.Item("ProductName").ToString())(2)

                                            If itemType = "Product" Then
                                                Select Case productCategory
                                                    Case "Apparel"
                                                        If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty Then
                                                            If Convert.ToDouble(CDec(reader.Item("SalePrice"))) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                                                applicableRate = My.Forms.DashboardForm.ApparelTaxRate
                                                            End If
                                                        End If
                                                    Case "Footwear"
                                                        If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty Then
                                                            If Convert.ToDouble(CDec(reader.Item("SalePrice"))) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                                                applicableRate = My.Forms.DashboardForm.FootwearTaxRate
                                                            End If
                                                        End If
                                                End Select
                                            End If

                                            taxRate = applicableRate

                                            If applicableRate <> "" Then
                                                Dim divisor As Decimal = applicableRate
                                                divisor = divisor / 100
                                                divisor = 1 + divisor
                                                divisor = CDec(reader.Item("SalePrice")) / divisor
                                                SalePriceTextBox.Text = AppUtilities.FormatAmount(Format(divisor, "0.00"))
                                            Else
                                                SalePriceTextBox.Text = AppUtilities.FormatAmount(reader.Item("SalePrice"))
                                            End If
                                        End If
                                    End If

                                End If
                        End Select

                        ' Discount and description are replaced from the product row and emptied
                        ' when null.
                        If reader.Item("SaleDiscount") IsNot DBNull.Value Then
                            ProductDiscountBox.Text = AppUtilities.FormatAmount(reader.Item("SaleDiscount"))
                        Else
                            ProductDiscountBox.Text = ""
                        End If

                        If reader.Item("Description") IsNot DBNull.Value Then
                            ProductDescriptionBox.Text = reader.Item("Description").ToString()
                        Else
                            ProductDescriptionBox.Text = ""
                        End If

                        ' Quantity defaults to 1 only when the box is blank.
                        If Trim(QtyTextBox.Text) = "" Then
                            QtyTextBox.Text = "1"
                        End If

                        ' Same line-total rule as the serial path: quantity 3, price 200 and
                        ' discount 5 give 600 - 30 = 570.
                        Dim lineTotal As Decimal = 0

                        If Val(QtyTextBox.Text) <= 0 Then
                            TotalPriceBox.Text = AppUtilities.FormatAmount(lineTotal)
                        Else
                            lineTotal = Val(QtyTextBox.Text) * Val(SalePriceTextBox.Text)

                            Dim discountAmount As Decimal = 0
                            If Val(ProductDiscountBox.Text) > 0 Then
                                discountAmount = (lineTotal * Val(ProductDiscountBox.Text)) / 100
                            End If

                            lineTotal = lineTotal - discountAmount
                            TotalPriceBox.Text = AppUtilities.FormatAmount(Decimal.Round(lineTotal, 2))
                            TotalPriceBox.Text = AppUtilities.FormatAmount(lineTotal)
                        End If

                        ' Cess is set only with cess enabled, a GST invoice and a non-null
                        ' CessRate.
                        If My.Forms.DashboardForm.GstCessEnabled = True Then
                            If TypeComboBox.SelectedItem.ToString() = "GST" Then
                                If reader.Item("CessRate") IsNot DBNull.Value Then
                                    CessBox.Text = Val(reader.Item("CessRate"))
                                End If
                            End If
                        End If
                        If TypeComboBox.SelectedItem.ToString() = "GST" Then
                            ' ItemTaxBox shows the rate recorded by the price step for a GST
                            ' invoice.
                            ItemTaxBox.Text = AppUtilities.FormatAmount(Val(taxRate))
                        End If

                        ' Focus goes to the unit box, and CodeTextBox is emptied for the next scan
                        ' before the MRP is shown.
                        UomComboBox.Focus()
                        CodeTextBox.Text = ""

                        ' Same MRP display rule as the serial path: whole values lose their
                        ' decimals.
                        If mrp <> String.Empty Then
                            If Val(mrp) = CInt(mrp) Then
                                MrpTextBox.Text = CInt(mrp)
                            Else
                                MrpTextBox.Text = mrp
                            End If
                        Else
                            MrpTextBox.Text = mrp
                        End If

                        ' _lastMinSalePrice keeps this product's computed minimum price.
                        _lastMinSalePrice = minSalePrice

                        ' Passes "PRODUCT MASTER" and an empty serial Id where the serial path
                        ' passes "STOCK SERIALS" and the serial row's Id.
                        ShowProductDetails(reader.Item("Id").ToString(), "PRODUCT MASTER", String.Empty, mrp, minSalePrice, Trim(UomComboBox.Text), "1")

                    End If

                End If
            Else
                ' An unknown barcode ends the lookup with the fields as ClearForm left them and
                ' without the auto-add.
                reader.Close()
                _connection.Close()
                AddHandler ItemTextBox.TextChanged, AddressOf FilterProductSuggestions
                Exit Sub
            End If
            Finally
            ' Runs on every exit from the Try, including each Exit Sub and any exception, and
            ' closes whichever reader is current as well as the connection.
            If reader IsNot Nothing Then reader.Close()
            _connection.Close()
            ' Removing first and then adding leaves one subscription, whether or not an earlier
            ' path had already attached the handler again.
            RemoveHandler ItemTextBox.TextChanged, AddressOf FilterProductSuggestions
            AddHandler ItemTextBox.TextChanged, AddressOf FilterProductSuggestions
            End Try

            ' Reached only when the barcode path runs to the end of the Try. The serial fill has
            ' already done its own auto-add and returned, and the connection is closed by now.
            If My.Forms.DashboardForm.AutoAddItem = True Then
                _allowItemTag = True
                AddButton.PerformClick()
            End If

        End If
    End Sub
End Class
