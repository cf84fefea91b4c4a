' Fills the sale order's item-entry fields from a code typed or scanned into CodeTextBox, trying
' two sources in turn. First the code is matched as a prefix against stock serial numbers. More
' than one match hands off to SelectItemForm; a single match supplies serial-level prices and
' points to a ProductMaster row. If no serial row leads to a product, the exact code is looked up
' in BarcodeAutoSaved to find a product id. The product row then sets the name, unit, price,
' discount, description, quantity, total, cess, tax and MRP, and LoadItemDetails receives the
' result. The shared _connection is opened and closed within the call, and the ItemTextBox
' suggestion handler is detached for the lookup and reattached along the exit paths.
Imports System.Data.SqlServerCe

Partial Public Class SaleOrderForm
    Inherits Form

    ''' <summary>
    ''' Runs one lookup for the current CodeTextBox text. Its results are the control texts, the
    ''' _minSalePrice field and the LoadItemDetails call. Errors inside the Try are cleaned up after
    ''' and rethrown, so callers see the original exception.
    ''' </summary>
    Private Sub LookupBarcode()
        ' Blank or whitespace-only input returns before any handler, flag or connection is
        ' touched, so an empty scan leaves the current item fields as they are.
        If Trim(CodeTextBox.Text) = "" Then Exit Sub
        ' ShowProductSuggestions is detached so that text written into ItemTextBox during the
        ' lookup does not start a suggestion search. The later AddHandler calls put it back, and
        ' RemoveHandler on a handler that is not attached has no effect.
        RemoveHandler ItemTextBox.TextChanged, AddressOf ShowProductSuggestions
        ' Both flags are set before ClearItemFields runs, so that call and any control events it
        ' raises see them set.
        _isEditing = True
        _eventsSuspended = True
        ' Fields are emptied up front so that a lookup that finds nothing, or finds only some
        ' columns, does not leave values from the previous item behind.
        ClearItemFields()
        ' Declared outside the Try so the Catch block can close whichever reader is open when an
        ' error occurs.
        Dim reader As SqlCeDataReader = Nothing
        Try
        ' The connection is opened inside the Try, so a failure to open also goes through the
        ' Catch cleanup and is rethrown.
        _connection.Open()
        ' A count of matching serial rows decides the route: above one, the user picks; one or
        ' zero, the lookup continues here. COUNT without GROUP BY returns a single row, so zero
        ' matches lead on to the detailed serial query, which reads nothing, and then to the
        ' barcode table.
        Dim sqlText As String = "Select Count(ProductId) as Expr1 from StockSerials where SerialNo like @SearchWord and Deleted = 0 and (AccountType = 'PURCHASE' or AccountType = 'STOCK ADJUSTMENT CREDIT') and (Not AccountType = 'STOCK ADJUSTMENT DEBIT' OR Not AccountType = 'PURCHASE RETURN')"
        Dim command As New SqlCeCommand(sqlText, _connection)
        ' The trailing % makes this a prefix match, so scanning "AB12" also matches serials
        ' "AB123" and "AB12X"; that is how one scan can count more than one row.
        command.Parameters.AddWithValue("@SearchWord", Trim(CodeTextBox.Text) & "%")
        reader = command.ExecuteReader
        If reader.Read Then
            If Not reader("Expr1") Is DBNull.Value Then
                ' Example: a prefix matching three serials gives Expr1 = 3, so the picker opens;
                ' Expr1 = 1 or 0 falls through to the detailed query below.
                If CInt(reader("Expr1").ToString) > 1 Then
                    ' The typed code is kept in _clientGstin and ShowPicker is set before
                    ' SelectItemForm is shown, owned by this form. This branch closes the reader
                    ' and connection and reattaches the suggestion handler itself, because it
                    ' exits before the shared cleanup at the end.
                    _clientGstin = Trim(CodeTextBox.Text)
                    ShowPicker = True
                    SelectItemForm.Show(Me)
                    reader.Close()
                    _connection.Close()
                    AddHandler ItemTextBox.TextChanged, AddressOf ShowProductSuggestions
                    Exit Sub
                End If
            End If
        Else
            ' When no count row is read, the lookup stops here without trying the barcode table,
            ' closing the connection and restoring the handler first.
            reader.Close()
            _connection.Close()
            AddHandler ItemTextBox.TextChanged, AddressOf ShowProductSuggestions
            Exit Sub
        End If
        reader.Close()
        ' These strings carry values between the serial row, the optional price list and the
        ' product row. String.Empty means "not found" throughout, and an empty salePrice later
        ' decides whether product-master prices are used.
        Dim serialNo As String = String.Empty
        Dim itemId As String = String.Empty
        Dim salePrice As String = String.Empty
        Dim minPrice As String = String.Empty
        Dim mrp As String = String.Empty
        Dim taxRate As String = String.Empty
        ' Same filter and prefix as the count, now returning the prices stored per serial. Only
        ' the first row read is used.
        sqlText = "Select Id, SerialNo, ProductId, SalePrice, MinSalePrice, MRP, SalePrice2, SalePrice3 from StockSerials where SerialNo like @SearchWord and Deleted = 0 and (AccountType = 'PURCHASE' or AccountType = 'STOCK ADJUSTMENT CREDIT') and (Not AccountType = 'STOCK ADJUSTMENT DEBIT' OR Not AccountType = 'PURCHASE RETURN')"
        command = New SqlCeCommand(sqlText, _connection)
        command.Parameters.AddWithValue("@SearchWord", Trim(CodeTextBox.Text) & "%")
        reader = command.ExecuteReader
        If reader.Read Then
            ' itemId holds the StockSerials row Id, not the product id. It is passed to
            ' LoadItemDetails as the third argument on the serial path.
            If Not reader("Id") Is DBNull.Value Then
                itemId = reader("Id").ToString
            End If
            If Not reader("SerialNo") Is DBNull.Value Then
                serialNo = reader("SerialNo").ToString
            End If
            ' _priceCategory picks the price column: 0 reads SalePrice, 1 SalePrice2, 2
            ' SalePrice3, and any other value falls back to SalePrice. A null in the chosen column
            ' leaves salePrice empty even if another price column has a value.
            Select Case _priceCategory
                Case 0
                    If Not reader("SalePrice") Is DBNull.Value Then
                        salePrice = AppUtilities.FormatAmount(CDec(reader("SalePrice")))
                    End If
                Case 1
                    If Not reader("SalePrice2") Is DBNull.Value Then
                        salePrice = AppUtilities.FormatAmount(CDec(reader("SalePrice2")))
                    End If
                Case 2
                    If Not reader("SalePrice3") Is DBNull.Value Then
                        salePrice = AppUtilities.FormatAmount(CDec(reader("SalePrice3")))
                    End If
                Case Else
                    If Not reader("SalePrice") Is DBNull.Value Then
                        salePrice = AppUtilities.FormatAmount(CDec(reader("SalePrice")))
                    End If
            End Select
            ' MinSalePrice and MRP are kept as raw strings here; they are formatted, and possibly
            ' converted net of tax, only later when the product row is read.
            If Not reader("MinSalePrice") Is DBNull.Value Then
                minPrice = reader("MinSalePrice").ToString
            End If
            If Not reader("MRP") Is DBNull.Value Then
                mrp = reader("MRP").ToString
            End If
            ''''''''''''''''''''''' If Sales Rate is not defined in Product barcode rate chart Then
            If salePrice = String.Empty Then
                ' The product price list is consulted only when the serial row gave no price for
                ' the chosen category and UseProductPriceList is on.
                If DashboardForm.UseProductPriceList = True Then
                    ' The code reads the returned array by position: 0 MRP, 1 minimum price, and
                    ' 2, 3 and 4 the sale prices for categories 0, 1 and 2.
                    Dim priceList() As String = BillingData.GetProductPrices(reader("ProductId").ToString)
                    ' The list is used only when its category-0 price is present. In that case MRP
                    ' and minimum price are replaced from the list even when the list holds empty
                    ' strings for them, discarding the serial-row values.
                    If Not priceList(2) = String.Empty Then
                        If Not priceList(0) = String.Empty Then
                            mrp = priceList(0)
                        Else
                            mrp = String.Empty
                        End If
                        If Not priceList(1) = String.Empty Then
                            minPrice = priceList(1)
                        Else
                            minPrice = String.Empty
                        End If
                        ' Example: with _priceCategory 1 and a list whose index 3 is empty,
                        ' salePrice stays empty. The product-master prices below are then used,
                        ' even though the list already replaced MRP and minimum price.
                        Select Case _priceCategory
                            Case 0
                                salePrice = priceList(2)
                            Case 1
                                salePrice = priceList(3)
                            Case 2
                                salePrice = priceList(4)
                            Case Else
                                salePrice = priceList(2)
                        End Select
                    End If
                End If
            End If
            ' A null ProductId skips the product lookup and falls through to the barcode table,
            ' with mrp and minPrice possibly already set from the serial row.
            If Not reader("ProductId") Is DBNull.Value Then
                sqlText = "Select Id, ProductName, SalePrice, UoM, SaleDiscount, Description, SerialTracking, MinSalePrice, MRP, SalePrice2, SalePrice3, CessRate, IgstRate, SecondUnit from ProductMaster where InternalProduct = 0 and Status = 1 and Id = @ProductId"
                command = New SqlCeCommand(sqlText, _connection)
                ' The product id is copied into the parameter before the serial reader is closed
                ' on the next line, because the value is read from the open row.
                command.Parameters.AddWithValue("@ProductId", reader("ProductId"))
                reader.Close()
                reader = command.ExecuteReader
                If reader.Read Then
                    If Not reader("ProductName") Is DBNull.Value Then
                        RemoveHandler ItemTextBox.TextChanged, AddressOf ShowProductSuggestions
                        ' ItemTextBox takes the product name with suggestions suspended.
                        ' GetProductTypeByName below reads this same text, so the name is written
                        ' first.
                        ItemTextBox.Text = reader("ProductName").ToString
                        AddHandler ItemTextBox.TextChanged, AddressOf ShowProductSuggestions
                    End If
                    ' UomBox_SelectedIndexChanged is detached while the unit list and text are rewritten,
                    ' so those changes do not run it. It is attached again right after the unit is
                    ' set.
                    RemoveHandler UomBox.SelectedIndexChanged, AddressOf UomBox_SelectedIndexChanged
                    ' With Defaults.ShowLogo on, the unit box is rebuilt as a list of the primary
                    ' unit and, if present, the second unit, with the primary one selected.
                    ' DataSource is cleared first because WinForms does not allow Items to be
                    ' changed while a data source is bound. With the flag off, only the box text
                    ' is set, to the unit or to empty.
                    If Defaults.ShowLogo = True Then
                        UomBox.DataSource = Nothing
                        UomBox.Items.Clear()
                        If Not reader("UoM") Is DBNull.Value Then
                            UomBox.Items.Add(reader("UoM").ToString)
                            UomBox.Text = reader("UoM").ToString
                        End If
                        If Not reader("SecondUnit") Is DBNull.Value Then
                            UomBox.Items.Add(reader("SecondUnit").ToString)
                        End If
                        ' The flag is reset on both branches whenever a product row is read.
                        _firstUnitPricesSaved = False
                    Else
                        If Not reader("UoM") Is DBNull.Value Then
                            UomBox.Text = reader("UoM").ToString
                        Else
                            UomBox.Text = ""
                        End If
                        _firstUnitPricesSaved = False
                    End If
                    AddHandler UomBox.SelectedIndexChanged, AddressOf UomBox_SelectedIndexChanged
                    ' Category comes from the product id and kind from the product name; both feed
                    ' the apparel and footwear tax-rate overrides below.
                    Dim productCategory As String = BillingData.GetProductType(reader("Id").ToString)
                    Dim productKind As String = BillingData.GetProductTypeByName(ItemTextBox.Text)
                    ' An empty salePrice means neither the serial row nor the price list supplied
                    ' a price, so minimum and sale prices come from ProductMaster. Otherwise the
                    ' Else branch converts the strings already found.
                    If salePrice = String.Empty Then
                        ' Only MRP is refreshed from the product row here, and only when it is not
                        ' null; an MRP taken from the serial row is otherwise kept.
                        If Not reader("MRP") Is DBNull.Value Then
                            mrp = reader("MRP").ToString
                        End If
                        If Not reader("MinSalePrice") Is DBNull.Value Then
                            ' For "Non GST" and "Bill of Supply" clients, the stored minimum price
                            ' is used unchanged. For other client types it is also unchanged when
                            ' SalePriceExcludesTax is on; otherwise it is treated as tax-inclusive
                            ' and divided down to its net value.
                            If ClientTypeBox.SelectedItem.ToString = "Non GST" OrElse ClientTypeBox.SelectedItem.ToString = "Bill of Supply" Then
                                minPrice = AppUtilities.FormatAmount(reader("MinSalePrice"))
                            Else
                                If DashboardForm.SalePriceExcludesTax = True Then
                                    minPrice = AppUtilities.FormatAmount(reader("MinSalePrice"))
                                Else
                                    ' Element 2 of GetProductTaxRatesByName is taken as the
                                    ' product's tax rate, read as a percentage; an empty string
                                    ' means no conversion.
                                    Dim rateText As String = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString)(2)
                                    If productKind = "Product" Then
                                        ' The slab override applies only to items of kind
                                        ' "Product" in category "Apparel" or "Footwear" with a
                                        ' configured limit. When the gross price is at or below
                                        ' the limit, the configured slab rate replaces the product
                                        ' rate. Example: with limit "1000", a MinSalePrice of 840
                                        ' uses ApparelTaxRate, while 1200 keeps the product rate.
                                        If productCategory = "Apparel" Then
                                            If Not DashboardForm.ApparelPriceLimit = String.Empty Then
                                                ' The comparison uses the tax-inclusive stored
                                                ' price, before any division. Val reads the limit
                                                ' text leniently, giving 0 for text that does not
                                                ' start with a number.
                                                If Convert.ToDouble(CDec(reader("MinSalePrice"))) <= Val(DashboardForm.ApparelPriceLimit) Then
                                                    rateText = DashboardForm.ApparelTaxRate
                                                End If
                                            End If
                                        ElseIf productCategory = "Footwear" Then
                                            If Not DashboardForm.FootwearPriceLimit = String.Empty Then
                                                If Convert.ToDouble(CDec(reader("MinSalePrice"))) <= Val(DashboardForm.FootwearPriceLimit) Then
                                                    rateText = DashboardForm.FootwearTaxRate
                                                End If
                                            End If
                                        End If
                                    End If
                                    If Not rateText = "" Then
                                        ' The net amount is gross / (1 + rate/100). Example:
                                        ' MinSalePrice 1180 and rate "18" give 1 + 0.18 = 1.18,
                                        ' and 1180 / 1.18 = 1000. Format to "0.00" rounds to two
                                        ' places before FormatAmount is applied.
                                        Dim divisor As Decimal = CDec(rateText) / 100
                                        divisor = 1 + divisor
                                        divisor = CDec(reader("MinSalePrice")) / divisor
                                        minPrice = AppUtilities.FormatAmount(CDec(Format(divisor, "0.00")))
                                    Else
                                        minPrice = AppUtilities.FormatAmount(reader("MinSalePrice"))
                                    End If
                                End If
                            End If
                        End If
                        ' The sale price is chosen by _priceCategory from the product row, with
                        ' the same client-type and tax-inclusive handling as the minimum price.
                        ' taxRate is also recorded for the GST tax box, except on the Non GST and
                        ' Bill of Supply path, where it stays empty.
                        Select Case _priceCategory
                            Case 0
                                ' A null in the chosen column leaves SalePriceTextBox untouched by
                                ' this method.
                                If Not reader("SalePrice") Is DBNull.Value Then
                                    If ClientTypeBox.SelectedItem.ToString = "Non GST" OrElse ClientTypeBox.SelectedItem.ToString = "Bill of Supply" Then
                                        SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(reader("SalePrice")))
                                    Else
                                        If DashboardForm.SalePriceExcludesTax = True Then
                                            SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(reader("SalePrice")))
                                            ' When sale prices exclude tax, the price is shown as
                                            ' stored and the product's own rate is recorded; the
                                            ' apparel and footwear overrides are not applied on
                                            ' this path.
                                            taxRate = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString)(2)
                                        Else
                                            Dim rateText As String = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString)(2)
                                            If productKind = "Product" Then
                                                If productCategory = "Apparel" Then
                                                    If Not DashboardForm.ApparelPriceLimit = String.Empty Then
                                                        If Convert.ToDouble(CDec(reader("SalePrice"))) <= Val(DashboardForm.ApparelPriceLimit) Then
                                                            rateText = DashboardForm.ApparelTaxRate
                                                        End If
                                                    End If
                                                ElseIf productCategory = "Footwear" Then
                                                    If Not DashboardForm.FootwearPriceLimit = String.Empty Then
                                                        If Convert.ToDouble(CDec(reader("SalePrice"))) <= Val(DashboardForm.FootwearPriceLimit) Then
                                                            rateText = DashboardForm.FootwearTaxRate
                                                        End If
                                                    End If
                                                End If
                                            End If
                                            ' taxRate keeps the rate after any slab override, so
                                            ' the tax box later shows the rate actually used for
                                            ' the division.
                                            taxRate = rateText
                                            If Not rateText = "" Then
                                                Dim divisor As Decimal = CDec(rateText) / 100
                                                divisor = 1 + divisor
                                                ' Example: SalePrice 1050 with rate "5" gives 1050 /
                                                ' 1.05 = 1000.00, shown as the net price.
                                                divisor = CDec(reader("SalePrice")) / divisor
                                                SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(Format(divisor, "0.00")))
                                            Else
                                                SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(reader("SalePrice")))
                                            End If
                                        End If
                                    End If
                                End If
                            ' Price category 1 reads SalePrice2 with the same steps as category 0.
                            Case 1
                                If Not reader("SalePrice2") Is DBNull.Value Then
                                    If ClientTypeBox.SelectedItem.ToString = "Non GST" OrElse ClientTypeBox.SelectedItem.ToString = "Bill of Supply" Then
                                        SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(reader("SalePrice2")))
                                    Else
                                        If DashboardForm.SalePriceExcludesTax = True Then
                                            SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(reader("SalePrice2")))
                                            taxRate = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString)(2)
                                        Else
                                            Dim rateText As String = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString)(2)
                                            If productKind = "Product" Then
                                                If productCategory = "Apparel" Then
                                                    If Not DashboardForm.ApparelPriceLimit = String.Empty Then
                                                        If Convert.ToDouble(CDec(reader("SalePrice2"))) <= Val(DashboardForm.ApparelPriceLimit) Then
                                                            rateText = DashboardForm.ApparelTaxRate
                                                        End If
                                                    End If
                                                ElseIf productCategory = "Footwear" Then
                                                    If Not DashboardForm.FootwearPriceLimit = String.Empty Then
                                                        If Convert.ToDouble(CDec(reader("SalePrice2"))) <= Val(DashboardForm.FootwearPriceLimit) Then
                                                            rateText = DashboardForm.FootwearTaxRate
                                                        End If
                                                    End If
                                                End If
                                            End If
                                            taxRate = rateText
                                            If Not rateText = "" Then
                                                Dim divisor As Decimal = CDec(rateText) / 100
                                                divisor = 1 + divisor
                                                divisor = CDec(reader("SalePrice2")) / divisor
                                                SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(Format(divisor, "0.00")))
                                            Else
                                                SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(reader("SalePrice2")))
                                            End If
                                        End If
                                    End If
                                Else
                                    ' Unlike categories 0 and Else, a null SalePrice2 (and
                                    ' SalePrice3 below) still records the product rate for GST
                                    ' clients, so the tax box shows a rate while the price stays
                                    ' unset.
                                    If ClientTypeBox.SelectedItem.ToString = "GST" Then
                                        taxRate = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString)(2)
                                    End If
                                End If
                            ' Price category 2 reads SalePrice3 with the same steps.
                            Case 2
                                If Not reader("SalePrice3") Is DBNull.Value Then
                                    If ClientTypeBox.SelectedItem.ToString = "Non GST" OrElse ClientTypeBox.SelectedItem.ToString = "Bill of Supply" Then
                                        SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(reader("SalePrice3")))
                                    Else
                                        If DashboardForm.SalePriceExcludesTax = True Then
                                            SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(reader("SalePrice3")))
                                            taxRate = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString)(2)
                                        Else
                                            Dim rateText As String = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString)(2)
                                            If productKind = "Product" Then
                                                If productCategory = "Apparel" Then
                                                    If Not DashboardForm.ApparelPriceLimit = String.Empty Then
                                                        If Convert.ToDouble(CDec(reader("SalePrice3"))) <= Val(DashboardForm.ApparelPriceLimit) Then
                                                            rateText = DashboardForm.ApparelTaxRate
                                                        End If
                                                    End If
                                                ElseIf productCategory = "Footwear" Then
                                                    If Not DashboardForm.FootwearPriceLimit = String.Empty Then
                                                        If Convert.ToDouble(CDec(reader("SalePrice3"))) <= Val(DashboardForm.FootwearPriceLimit) Then
                                                            rateText = DashboardForm.FootwearTaxRate
                                                        End If
                                                    End If
                                                End If
                                            End If
                                            taxRate = rateText
                                            If Not rateText = "" Then
                                                Dim divisor As Decimal = CDec(rateText) / 100
                                                divisor = 1 + divisor
                                                divisor = CDec(reader("SalePrice3")) / divisor
                                                SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(Format(divisor, "0.00")))
                                            Else
                                                SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(reader("SalePrice3")))
                                            End If
                                        End If
                                    End If
                                Else
                                    If ClientTypeBox.SelectedItem.ToString = "GST" Then
                                        taxRate = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString)(2)
                                    End If
                                End If
                            ' Any other category value falls back to SalePrice, matching category
                            ' 0.
                            Case Else
                                If Not reader("SalePrice") Is DBNull.Value Then
                                    If ClientTypeBox.SelectedItem.ToString = "Non GST" OrElse ClientTypeBox.SelectedItem.ToString = "Bill of Supply" Then
                                        SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(reader("SalePrice")))
                                    Else
                                        If DashboardForm.SalePriceExcludesTax = True Then
                                            SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(reader("SalePrice")))
                                            taxRate = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString)(2)
                                        Else
                                            Dim rateText As String = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString)(2)
                                            If productKind = "Product" Then
                                                If productCategory = "Apparel" Then
                                                    If Not DashboardForm.ApparelPriceLimit = String.Empty Then
                                                        If Convert.ToDouble(CDec(reader("SalePrice"))) <= Val(DashboardForm.ApparelPriceLimit) Then
                                                            rateText = DashboardForm.ApparelTaxRate
                                                        End If
                                                    End If
                                                ElseIf productCategory = "Footwear" Then
                                                    If Not DashboardForm.FootwearPriceLimit = String.Empty Then
                                                        If Convert.ToDouble(CDec(reader("SalePrice"))) <= Val(DashboardForm.FootwearPriceLimit) Then
                                                            rateText = DashboardForm.FootwearTaxRate
                                                        End If
                                                    End If
                                                End If
                                            End If
                                            taxRate = rateText
                                            If Not rateText = "" Then
                                                Dim divisor As Decimal = CDec(rateText) / 100
                                                divisor = 1 + divisor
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
                        ' This branch handles a price that came from the serial row or the price
                        ' list. minPrice and salePrice are strings here, so CDec parses them, and
                        ' an empty minPrice skips its conversion.
                        If Not minPrice = String.Empty Then
                            If ClientTypeBox.SelectedItem.ToString = "Non GST" OrElse ClientTypeBox.SelectedItem.ToString = "Bill of Supply" Then
                                minPrice = AppUtilities.FormatAmount(minPrice)
                            Else
                                If DashboardForm.SalePriceExcludesTax = True Then
                                    minPrice = AppUtilities.FormatAmount(minPrice)
                                Else
                                    Dim rateText As String = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString)(2)
                                    If productKind = "Product" Then
                                        If productCategory = "Apparel" Then
                                            If Not DashboardForm.ApparelPriceLimit = String.Empty Then
                                                ' The slab limit is compared against the parsed
                                                ' minimum price, again before tax is removed.
                                                If Convert.ToDouble(CDec(minPrice)) <= Val(DashboardForm.ApparelPriceLimit) Then
                                                    rateText = DashboardForm.ApparelTaxRate
                                                End If
                                            End If
                                        ElseIf productCategory = "Footwear" Then
                                            If Not DashboardForm.FootwearPriceLimit = String.Empty Then
                                                If Convert.ToDouble(CDec(minPrice)) <= Val(DashboardForm.FootwearPriceLimit) Then
                                                    rateText = DashboardForm.FootwearTaxRate
                                                End If
                                            End If
                                        End If
                                    End If
                                    If Not rateText = "" Then
                                        Dim divisor As Decimal = CDec(rateText) / 100
                                        divisor = 1 + divisor
                                        ' Example: minPrice "590.00" with rate "18" becomes 590 /
                                        ' 1.18 = 500.00.
                                        divisor = CDec(minPrice) / divisor
                                        minPrice = AppUtilities.FormatAmount(CDec(Format(divisor, "0.00")))
                                    Else
                                        minPrice = AppUtilities.FormatAmount(minPrice)
                                    End If
                                End If
                            End If
                        End If
                        ' Non GST and Bill of Supply clients get the found sale price as is, and
                        ' taxRate stays empty.
                        If ClientTypeBox.SelectedItem.ToString = "Non GST" OrElse ClientTypeBox.SelectedItem.ToString = "Bill of Supply" Then
                            SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(salePrice))
                        Else
                            If DashboardForm.SalePriceExcludesTax = True Then
                                ' With tax-exclusive pricing the string is only reformatted, and
                                ' the product's rate is recorded for display.
                                salePrice = AppUtilities.FormatAmount(CDec(salePrice))
                                taxRate = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString)(2)
                            Else
                                Dim rateText As String = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString)(2)
                                If productKind = "Product" Then
                                    If productCategory = "Apparel" Then
                                        If Not DashboardForm.ApparelPriceLimit = String.Empty Then
                                            If Convert.ToDouble(CDec(salePrice)) <= Val(DashboardForm.ApparelPriceLimit) Then
                                                rateText = DashboardForm.ApparelTaxRate
                                            End If
                                        End If
                                    ElseIf productCategory = "Footwear" Then
                                        If Not DashboardForm.FootwearPriceLimit = String.Empty Then
                                            If Convert.ToDouble(CDec(salePrice)) <= Val(DashboardForm.FootwearPriceLimit) Then
                                                rateText = DashboardForm.FootwearTaxRate
                                            End If
                                        End If
                                    End If
                                End If
                                ' The rate used for the division is kept for the GST tax box,
                                ' including a slab rate that replaced the product rate.
                                taxRate = rateText
                                If Not rateText = "" Then
                                    Dim divisor As Decimal = CDec(rateText) / 100
                                    divisor = 1 + divisor
                                    ' Example: salePrice "2360" and rate "18" give 2360 / 1.18 =
                                    ' 2000.00, which is formatted again when written to
                                    ' SalePriceTextBox below.
                                    divisor = CDec(salePrice) / divisor
                                    salePrice = AppUtilities.FormatAmount(CDec(Format(divisor, "0.00")))
                                Else
                                    salePrice = AppUtilities.FormatAmount(CDec(salePrice))
                                End If
                            End If
                            SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(salePrice))
                        End If
                    End If
                    ' A null discount leaves the box empty, which Val reads as 0 in the total
                    ' below.
                    If Not reader("SaleDiscount") Is DBNull.Value Then
                        ProductDiscountTextBox.Text = AppUtilities.FormatAmount(CDec(reader("SaleDiscount")))
                    Else
                        ProductDiscountTextBox.Text = ""
                    End If
                    If Not reader("Description") Is DBNull.Value Then
                        ProductDescriptionTextBox.Text = reader("Description").ToString
                    Else
                        ProductDescriptionTextBox.Text = ""
                    End If
                    ' An empty quantity defaults to 1; a quantity already typed is kept for the
                    ' new item.
                    If Trim(QuantityTextBox.Text) = "" Then
                        QuantityTextBox.Text = "1"
                    End If
                    Dim total As Decimal = 0
                    ' A zero or negative quantity shows a total of zero without reading the price.
                    If Val(QuantityTextBox.Text) <= 0 Then
                        TotalPriceTextBox.Text = AppUtilities.FormatAmount(total)
                    Else
                        ' The total is quantity × price, less a percentage discount. Example:
                        ' quantity 2, price 500 and discount 10 give 1000 − 1000 × 10 / 100 = 900.
                        ' Val parses the texts shown, so the total uses the net-of-tax price when
                        ' a conversion happened.
                        total = Val(QuantityTextBox.Text) * Val(SalePriceTextBox.Text)
                        Dim discount As Decimal = 0
                        If Val(ProductDiscountTextBox.Text) > 0 Then
                            discount = (CDbl(total) * Val(ProductDiscountTextBox.Text)) / 100
                        End If
                        total = total - discount
                        TotalPriceTextBox.Text = AppUtilities.FormatAmount(Math.Round(total, 2))
                        TotalPriceTextBox.Text = AppUtilities.FormatAmount(total)
                    End If
                    ' Cess is filled only when GstCessEnabled is on, the client type is exactly
                    ' "GST" and the product has a cess rate; otherwise CessBox keeps its current
                    ' text.
                    If DashboardForm.GstCessEnabled = True Then
                        If ClientTypeBox.SelectedItem.ToString = "GST" Then
                            If Not reader("CessRate") Is DBNull.Value Then
                                CessBox.Text = Val(reader("CessRate"))
                            End If
                        End If
                    End If
                    ' For GST clients the tax box always gets a value; an empty taxRate gives Val
                    ' 0, so the box shows a formatted zero.
                    If ClientTypeBox.SelectedItem.ToString = "GST" Then
                        ItemTaxBox.Text = AppUtilities.FormatAmount(Val(taxRate))
                    End If
                    UomBox.Focus()
                    ' Whole-number MRPs are shown without decimals. Example: "250.00" gives Val
                    ' 250 and CInt 250, so "250" is shown. "249.50" gives Val 249.5 and CInt 250,
                    ' so the text stays "249.50". An empty mrp clears the box.
                    If Not mrp = String.Empty Then
                        If Val(mrp) = CInt(mrp) Then
                            MrpTextBox.Text = CInt(mrp)
                        Else
                            MrpTextBox.Text = mrp
                        End If
                    Else
                        MrpTextBox.Text = mrp
                    End If
                    ' _minSalePrice receives the minimum price in the same form it was shown: net
                    ' of tax when it was converted above.
                    _minSalePrice = minPrice
                    ' LoadItemDetails receives the product Id, the source tag "STOCK SERIALS", the
                    ' StockSerials row Id, MRP, the minimum price as shown, the trimmed unit and a
                    ' fixed "1". The code box is then cleared for the next scan, and the method
                    ' returns without trying the barcode table.
                    LoadItemDetails(reader("Id").ToString, "STOCK SERIALS", itemId, mrp, minPrice, Trim(UomBox.Text), "1")
                    CodeTextBox.Text = ""
                    reader.Close()
                    _connection.Close()
                    Exit Sub
                End If
            End If
        End If
        ' Reached when the serial query read no row, read a null ProductId, or found no active,
        ' non-internal product; the barcode table is tried next.
        reader.Close()
        ' This is an exact match, without the prefix wildcard, on the auto-saved barcode mapping.
        ' TOP 1 with ORDER BY ID DESC takes the most recently saved row when a barcode is mapped
        ' more than once.
        sqlText = "Select TOP 1 ProductId from BarcodeAutoSaved where BarcodeId = @SearchWord ORDER BY ID DESC"
        command = New SqlCeCommand(sqlText, _connection)
        command.Parameters.AddWithValue("@SearchWord", Trim(CodeTextBox.Text))
        reader = command.ExecuteReader
        If reader.Read Then
            If Not reader("ProductId") Is DBNull.Value Then
                sqlText = "Select Id, ProductName, SalePrice, UoM, SaleDiscount, Description, SerialTracking, MinSalePrice, MRP, SalePrice2, SalePrice3, CessRate, IgstRate, SecondUnit from ProductMaster where InternalProduct = 0 and Status = 1 and Id = @ProductId"
                command = New SqlCeCommand(sqlText, _connection)
                ' As on the serial path, the parameter is set from the open row before that reader
                ' is closed.
                command.Parameters.AddWithValue("@ProductId", reader("ProductId"))
                reader.Close()
                reader = command.ExecuteReader
                If reader.Read Then
                    If Not reader("ProductName") Is DBNull.Value Then
                        RemoveHandler ItemTextBox.TextChanged, AddressOf ShowProductSuggestions
                        ItemTextBox.Text = reader("ProductName").ToString
                        AddHandler ItemTextBox.TextChanged, AddressOf ShowProductSuggestions
                    End If
                    ' The unit box is rebuilt the same way as on the serial path.
                    RemoveHandler UomBox.SelectedIndexChanged, AddressOf UomBox_SelectedIndexChanged
                    If Defaults.ShowLogo = True Then
                        UomBox.DataSource = Nothing
                        UomBox.Items.Clear()
                        If Not reader("UoM") Is DBNull.Value Then
                            UomBox.Items.Add(reader("UoM").ToString)
                            UomBox.Text = reader("UoM").ToString
                        End If
                        If Not reader("SecondUnit") Is DBNull.Value Then
                            UomBox.Items.Add(reader("SecondUnit").ToString)
                        End If
                        _firstUnitPricesSaved = False
                    Else
                        If Not reader("UoM") Is DBNull.Value Then
                            UomBox.Text = reader("UoM").ToString
                        Else
                            UomBox.Text = ""
                        End If
                        _firstUnitPricesSaved = False
                    End If
                    AddHandler UomBox.SelectedIndexChanged, AddressOf UomBox_SelectedIndexChanged
                    ' Here MRP comes from the product row whenever it is not null. minPrice and
                    ' salePrice start from whatever the serial path left, which is empty unless a
                    ' serial row was read without a usable product.
                    If Not reader("MRP") Is DBNull.Value Then
                        mrp = reader("MRP").ToString
                    End If
                    Dim productCategory As String = BillingData.GetProductType(reader("Id").ToString)
                    Dim productKind As String = BillingData.GetProductTypeByName(ItemTextBox.Text)
                    ' The minimum price follows the same client-type, tax-exclusive and slab-rate
                    ' rules as on the serial path, always reading MinSalePrice from the product
                    ' row.
                    If Not reader("MinSalePrice") Is DBNull.Value Then
                        If ClientTypeBox.SelectedItem.ToString = "Non GST" OrElse ClientTypeBox.SelectedItem.ToString = "Bill of Supply" Then
                            minPrice = AppUtilities.FormatAmount(reader("MinSalePrice"))
                        Else
                            If DashboardForm.SalePriceExcludesTax = True Then
                                minPrice = AppUtilities.FormatAmount(reader("MinSalePrice"))
                            Else
                                Dim rateText As String = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString)(2)
                                If productKind = "Product" Then
                                    If productCategory = "Apparel" Then
                                        If Not DashboardForm.ApparelPriceLimit = String.Empty Then
                                            If Convert.ToDouble(CDec(reader("MinSalePrice"))) <= Val(DashboardForm.ApparelPriceLimit) Then
                                                rateText = DashboardForm.ApparelTaxRate
                                            End If
                                        End If
                                    ElseIf productCategory = "Footwear" Then
                                        If Not DashboardForm.FootwearPriceLimit = String.Empty Then
                                            If Convert.ToDouble(CDec(reader("MinSalePrice"))) <= Val(DashboardForm.FootwearPriceLimit) Then
                                                rateText = DashboardForm.FootwearTaxRate
                                            End If
                                        End If
                                    End If
                                End If
                                If Not rateText = "" Then
                                    Dim divisor As Decimal = CDec(rateText) / 100
                                    divisor = 1 + divisor
                                    divisor = CDec(reader("MinSalePrice")) / divisor
                                    minPrice = AppUtilities.FormatAmount(CDec(Format(divisor, "0.00")))
                                Else
                                    minPrice = AppUtilities.FormatAmount(reader("MinSalePrice"))
                                End If
                            End If
                        End If
                    End If
                    ' Sale-price selection repeats the serial path's product-master branch, since
                    ' no serial-level price applies to a barcode match.
                    Select Case _priceCategory
                        Case 0
                            If Not reader("SalePrice") Is DBNull.Value Then
                                If ClientTypeBox.SelectedItem.ToString = "Non GST" OrElse ClientTypeBox.SelectedItem.ToString = "Bill of Supply" Then
                                    SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(reader("SalePrice")))
                                Else
                                    If DashboardForm.SalePriceExcludesTax = True Then
                                        SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(reader("SalePrice")))
                                        taxRate = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString)(2)
                                    Else
                                        Dim rateText As String = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString)(2)
                                        If productKind = "Product" Then
                                            If productCategory = "Apparel" Then
                                                If Not DashboardForm.ApparelPriceLimit = String.Empty Then
                                                    If Convert.ToDouble(CDec(reader("SalePrice"))) <= Val(DashboardForm.ApparelPriceLimit) Then
                                                        rateText = DashboardForm.ApparelTaxRate
                                                    End If
                                                End If
                                            ElseIf productCategory = "Footwear" Then
                                                If Not DashboardForm.FootwearPriceLimit = String.Empty Then
                                                    If Convert.ToDouble(CDec(reader("SalePrice"))) <= Val(DashboardForm.FootwearPriceLimit) Then
                                                        rateText = DashboardForm.FootwearTaxRate
                                                    End If
                                                End If
                                            End If
                                        End If
                                        taxRate = rateText
                                        If Not rateText = "" Then
                                            Dim divisor As Decimal = CDec(rateText) / 100
                                            divisor = 1 + divisor
                                            divisor = CDec(reader("SalePrice")) / divisor
                                            SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(Format(divisor, "0.00")))
                                        Else
                                            SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(reader("SalePrice")))
                                        End If
                                    End If
                                End If
                            End If
                        Case 1
                            If Not reader("SalePrice2") Is DBNull.Value Then
                                If ClientTypeBox.SelectedItem.ToString = "Non GST" OrElse ClientTypeBox.SelectedItem.ToString = "Bill of Supply" Then
                                    SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(reader("SalePrice2")))
                                Else
                                    If DashboardForm.SalePriceExcludesTax = True Then
                                        SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(reader("SalePrice2")))
                                        taxRate = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString)(2)
                                    Else
                                        Dim rateText As String = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString)(2)
                                        If productKind = "Product" Then
                                            If productCategory = "Apparel" Then
                                                If Not DashboardForm.ApparelPriceLimit = String.Empty Then
                                                    If Convert.ToDouble(CDec(reader("SalePrice2"))) <= Val(DashboardForm.ApparelPriceLimit) Then
                                                        rateText = DashboardForm.ApparelTaxRate
                                                    End If
                                                End If
                                            ElseIf productCategory = "Footwear" Then
                                                If Not DashboardForm.FootwearPriceLimit = String.Empty Then
                                                    If Convert.ToDouble(CDec(reader("SalePrice2"))) <= Val(DashboardForm.FootwearPriceLimit) Then
                                                        rateText = DashboardForm.FootwearTaxRate
                                                    End If
                                                End If
                                            End If
                                        End If
                                        taxRate = rateText
                                        If Not rateText = "" Then
                                            Dim divisor As Decimal = CDec(rateText) / 100
                                            divisor = 1 + divisor
                                            divisor = CDec(reader("SalePrice2")) / divisor
                                            SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(Format(divisor, "0.00")))
                                        Else
                                            SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(reader("SalePrice2")))
                                        End If
                                    End If
                                End If
                            Else
                                If ClientTypeBox.SelectedItem.ToString = "GST" Then
                                    taxRate = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString)(2)
                                End If
                            End If
                        Case 2
                            If Not reader("SalePrice3") Is DBNull.Value Then
                                If ClientTypeBox.SelectedItem.ToString = "Non GST" OrElse ClientTypeBox.SelectedItem.ToString = "Bill of Supply" Then
                                    SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(reader("SalePrice3")))
                                Else
                                    If DashboardForm.SalePriceExcludesTax = True Then
                                        SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(reader("SalePrice3")))
                                        taxRate = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString)(2)
                                    Else
                                        Dim rateText As String = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString)(2)
                                        If productKind = "Product" Then
                                            If productCategory = "Apparel" Then
                                                If Not DashboardForm.ApparelPriceLimit = String.Empty Then
                                                    If Convert.ToDouble(CDec(reader("SalePrice3"))) <= Val(DashboardForm.ApparelPriceLimit) Then
                                                        rateText = DashboardForm.ApparelTaxRate
                                                    End If
                                                End If
                                            ElseIf productCategory = "Footwear" Then
                                                If Not DashboardForm.FootwearPriceLimit = String.Empty Then
                                                    If Convert.ToDouble(CDec(reader("SalePrice3"))) <= Val(DashboardForm.FootwearPriceLimit) Then
                                                        rateText = DashboardForm.FootwearTaxRate
                                                    End If
                                                End If
                                            End If
                                        End If
                                        taxRate = rateText
                                        If Not rateText = "" Then
                                            Dim divisor As Decimal = CDec(rateText) / 100
                                            divisor = 1 + divisor
                                            divisor = CDec(reader("SalePrice3")) / divisor
                                            SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(Format(divisor, "0.00")))
                                        Else
                                            SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(reader("SalePrice3")))
                                        End If
                                    End If
                                End If
                            Else
                                If ClientTypeBox.SelectedItem.ToString = "GST" Then
                                    taxRate = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString)(2)
                                End If
                            End If
                        Case Else
                            If Not reader("SalePrice") Is DBNull.Value Then
                                If ClientTypeBox.SelectedItem.ToString = "Non GST" OrElse ClientTypeBox.SelectedItem.ToString = "Bill of Supply" Then
                                    SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(reader("SalePrice")))
                                Else
                                    If DashboardForm.SalePriceExcludesTax = True Then
                                        SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(reader("SalePrice")))
                                        taxRate = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString)(2)
                                    Else
                                        Dim rateText As String = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString)(2)
                                        If productKind = "Product" Then
                                            If productCategory = "Apparel" Then
                                                If Not DashboardForm.ApparelPriceLimit = String.Empty Then
                                                    If Convert.ToDouble(CDec(reader("SalePrice"))) <= Val(DashboardForm.ApparelPriceLimit) Then
                                                        rateText = DashboardForm.ApparelTaxRate
                                                    End If
                                                End If
                                            ElseIf productCategory = "Footwear" Then
                                                If Not DashboardForm.FootwearPriceLimit = String.Empty Then
                                                    If Convert.ToDouble(CDec(reader("SalePrice"))) <= Val(DashboardForm.FootwearPriceLimit) Then
                                                        rateText = DashboardForm.FootwearTaxRate
                                                    End If
                                                End If
                                            End If
                                        End If
                                        taxRate = rateText
                                        If Not rateText = "" Then
                                            Dim divisor As Decimal = CDec(rateText) / 100
                                            divisor = 1 + divisor
                                            divisor = CDec(reader("SalePrice")) / divisor
                                            SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(Format(divisor, "0.00")))
                                        Else
                                            SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(reader("SalePrice")))
                                        End If
                                    End If
                                End If
                            End If
                    End Select
                    ' Discount, description, default quantity and total follow the serial path
                    ' unchanged.
                    If Not reader("SaleDiscount") Is DBNull.Value Then
                        ProductDiscountTextBox.Text = AppUtilities.FormatAmount(CDec(reader("SaleDiscount")))
                    Else
                        ProductDiscountTextBox.Text = ""
                    End If
                    If Not reader("Description") Is DBNull.Value Then
                        ProductDescriptionTextBox.Text = reader("Description").ToString
                    Else
                        ProductDescriptionTextBox.Text = ""
                    End If
                    If Trim(QuantityTextBox.Text) = "" Then
                        QuantityTextBox.Text = "1"
                    End If
                    Dim total As Decimal = 0
                    If Val(QuantityTextBox.Text) <= 0 Then
                        TotalPriceTextBox.Text = AppUtilities.FormatAmount(total)
                    Else
                        ' Example: quantity 3, price 200 and discount 5 give 600 − 600 × 5 / 100 =
                        ' 570.
                        total = Val(QuantityTextBox.Text) * Val(SalePriceTextBox.Text)
                        Dim discount As Decimal = 0
                        If Val(ProductDiscountTextBox.Text) > 0 Then
                            discount = (CDbl(total) * Val(ProductDiscountTextBox.Text)) / 100
                        End If
                        total = total - discount
                        TotalPriceTextBox.Text = AppUtilities.FormatAmount(Math.Round(total, 2))
                        TotalPriceTextBox.Text = AppUtilities.FormatAmount(total)
                    End If
                    If DashboardForm.GstCessEnabled = True Then
                        If ClientTypeBox.SelectedItem.ToString = "GST" Then
                            If Not reader("CessRate") Is DBNull.Value Then
                                CessBox.Text = Val(reader("CessRate"))
                            End If
                        End If
                    End If
                    If ClientTypeBox.SelectedItem.ToString = "GST" Then
                        ItemTaxBox.Text = AppUtilities.FormatAmount(Val(taxRate))
                    End If
                    UomBox.Focus()
                    ' The code box is cleared before MRP and the item details are set. Unlike the
                    ' serial path, execution then continues to the shared cleanup rather than
                    ' returning here.
                    CodeTextBox.Text = ""
                    If Not mrp = String.Empty Then
                        If Val(mrp) = CInt(mrp) Then
                            MrpTextBox.Text = CInt(mrp)
                        Else
                            MrpTextBox.Text = mrp
                        End If
                    Else
                        MrpTextBox.Text = mrp
                    End If
                    _minSalePrice = minPrice
                    ' The source tag is "PRODUCT MASTER", and String.Empty is passed where the
                    ' serial path passes the StockSerials row Id.
                    LoadItemDetails(reader("Id").ToString, "PRODUCT MASTER", String.Empty, mrp, minPrice, Trim(UomBox.Text), "1")
                End If
            End If
        Else
            ' With no barcode row, the connection is released and MRP and _minSalePrice are set
            ' from whatever the serial path found. Example: a serial row whose product is inactive
            ' leaves its MRP in the box; with no serial row both values are empty and the MRP box
            ' is cleared.
            reader.Close()
            _connection.Close()
            If Not mrp = String.Empty Then
                If Val(mrp) = CInt(mrp) Then
                    MrpTextBox.Text = CInt(mrp)
                Else
                    MrpTextBox.Text = mrp
                End If
            Else
                MrpTextBox.Text = mrp
            End If
            _minSalePrice = minPrice
            AddHandler ItemTextBox.TextChanged, AddressOf ShowProductSuggestions
            Exit Sub
        End If
        ' This is the common exit after the barcode lookup, including when a barcode row points to
        ' no active product.
        reader.Close()
        _connection.Close()
        ' Removing before adding leaves exactly one subscription whether or not the handler was
        ' reattached above. RemoveHandler on an absent handler has no effect, while an AddHandler
        ' alone could add a second copy.
        RemoveHandler ItemTextBox.TextChanged, AddressOf ShowProductSuggestions
        AddHandler ItemTextBox.TextChanged, AddressOf ShowProductSuggestions
        Catch
            ' The reader is still Nothing if the failure happened before the first ExecuteReader,
            ' hence the check. The connection is closed and the handler restored with the same
            ' remove-then-add step before the exception is rethrown unchanged.
            If reader IsNot Nothing Then reader.Close()
            _connection.Close()
            RemoveHandler ItemTextBox.TextChanged, AddressOf ShowProductSuggestions
            AddHandler ItemTextBox.TextChanged, AddressOf ShowProductSuggestions
            Throw
        End Try
    End Sub
End Class
