' Turns the code typed or scanned into CodeTextBox into a filled item entry by searching a SQL
' Server Compact database. If more than one serial starts with the code, SelectItemForm opens.
' Otherwise the first matching stock serial, or failing that the newest auto-saved barcode for the
' exact code, gives a product whose ProductMaster row fills the item fields. Prices stored with
' tax included are divided down to net, and the line total is worked out. The shared sqlcon is
' opened and closed within each search, and FilterProductList is detached from ItemTextBox while
' fields are set, so filling the name is not treated as typing.
Imports System.Data.SqlServerCe

Partial Public Class ProformaInvoiceForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the trimmed text of CodeTextBox and, when it is not blank, resolves it to one product
    ''' and fills the item entry fields from that product's ProductMaster row. Text made only of
    ''' spaces does nothing: no handler change and no query. Once sqlcon is open, the Finally block
    ''' closes the reader and the connection and leaves FilterProductList attached once. This
    ''' happens whether the method ends by Exit Sub, by falling through, or by an exception from a
    ''' query, CDec, CInt or a null TypeComboBox.SelectedItem.
    ''' </summary>
    Private Sub SearchProductByText()
        If Trim(CodeTextBox.Text) <> "" Then
            ' Setting ItemTextBox.Text below would otherwise run FilterProductList as if the user
            ' were typing a name. The handler is added back however the search ends, also when
            ' it fails.
            RemoveHandler ItemTextBox.TextChanged, AddressOf FilterProductList
            ' Both flags are set True before any lookup, and nothing in this method sets them
            ' back, so they stay True on every path out of it, including the picker hand-off and
            ' the no-match case.
            blnAutoLoading = True
            RepostOnKeyChange = True
            ' Fields are cleared before searching, so a code that matches nothing leaves the entry
            ' area as ClearItemFields left it. The exception is MrpTextBox, which the no-match
            ' branch still writes; it gets text only when a serial row was read but its product
            ' could not be loaded.
            ClearItemFields()
            ' sqlcon is shared. It is closed however the search ends, also when it fails, because
            ' the next search opens it again, and Open on a connection that is already open throws.
            sqlcon.Open()
            ' Rea is declared outside the Try as Nothing so the Finally block can tell whether any
            ' reader was ever created. It is pointed at a new reader for each query in turn: the
            ' count, the serial rows, the ProductMaster row, the auto-saved barcode and the
            ' ProductMaster row again. Each reader is closed before Rea is reassigned, so at most
            ' one is open at a time.
            Dim Rea As SqlCeDataReader = Nothing
            Try
            ' Counts StockSerials rows that are not deleted, carry a PURCHASE or STOCK ADJUSTMENT
            ' CREDIT account type and have a SerialNo beginning with the code. The count only
            ' chooses between handing off to the picker and reading the rows directly. The code
            ' goes in as a parameter, but LIKE still treats a % or _ inside the typed text as a
            ' wildcard, since only the trailing % is appended.
            Dim GcQuery As String = "Select Count(ProductId) as Expr1 from StockSerials where SerialNo like @SearchWord and Deleted = 0 and (AccountType = 'PURCHASE' or AccountType = 'STOCK ADJUSTMENT CREDIT') and (Not AccountType = 'STOCK ADJUSTMENT DEBIT' OR Not AccountType = 'PURCHASE RETURN')"
            Dim processagt_countrows As New SqlCeCommand(GcQuery, sqlcon)
            ' Appending % makes this a prefix match: the code AB12 counts the serials AB12, AB120
            ' and AB12-X alike, so a short code can match several serials of different products.
            processagt_countrows.Parameters.AddWithValue("@SearchWord", Trim(CodeTextBox.Text) & "%")
            ' The reader is assigned to Rea at once, so the Finally block can close it if anything
            ' below fails.
            Rea = processagt_countrows.ExecuteReader

            If Rea.Read Then
                ' Expr1 is the COUNT alias. The count text is parsed with CInt, and only a value
                ' above 1 diverts the search. A count of 0 or 1, or a null, falls through to the
                ' row query below. With 0, that query reads no row and the search moves on to the
                ' auto-saved barcode table.
                If Not Rea("Expr1") Is DBNull.Value Then
                    If CInt(Rea("Expr1").ToString) > 1 Then
                        ' SerialSearchText and IsSerialSearch are set before SelectItemForm is
                        ' shown. Show with an owner is modeless, so this method carries on at
                        ' once, closes its reader and connection and returns without filling any
                        ' item field; CodeTextBox keeps the code.
                        SerialSearchText = Trim(CodeTextBox.Text)
                        IsSerialSearch = True
                        My.Forms.SelectItemForm.Show(Me)
                        Rea.Close()
                        sqlcon.Close()
                        ' The handler is added here, and the Finally block then removes and
                        ' re-adds it, so after Exit Sub it is attached exactly once, not twice.
                        AddHandler ItemTextBox.TextChanged, AddressOf FilterProductList
                        Exit Sub
                    End If
                End If
            Else
                ' If the count query yields no row at all, the search stops here without trying
                ' the row query or the auto-saved barcode table.
                Rea.Close()
                sqlcon.Close()
                AddHandler ItemTextBox.TextChanged, AddressOf FilterProductList
                Exit Sub
            End If

            Rea.Close()
            ' These locals carry the serial row's values into the product fill. When that row's
            ' product cannot be loaded, barcodeMRP and BarcodeMinSalePrice keep their values into
            ' the auto-saved barcode path, which replaces them only from non-null ProductMaster
            ' columns, and the no-match branch writes barcodeMRP to MrpTextBox. ItemTaxRate stays
            ' empty unless a price branch sets it. Val of an empty string is 0, so the tax box
            ' then shows a formatted zero.
            Dim BarcodeValue As String = String.Empty
            Dim SavedBarcodeId As String = String.Empty
            Dim BarcodeSalePrice As String = String.Empty
            Dim BarcodeMinSalePrice As String = String.Empty
            Dim barcodeMRP As String = String.Empty
            Dim ItemTaxRate As String = String.Empty
            ' Uses the same filter as the count, now returning the price columns. Only the first
            ' row read is used; after the count check at most one row is expected, and a count of
            ' 0 reads none.
            GcQuery = "Select Id, SerialNo, ProductId, SalePrice, MinSalePrice, MRP, SalePrice2, SalePrice3 from StockSerials where SerialNo like @SearchWord and Deleted = 0 and (AccountType = 'PURCHASE' or AccountType = 'STOCK ADJUSTMENT CREDIT') and (Not AccountType = 'STOCK ADJUSTMENT DEBIT' OR Not AccountType = 'PURCHASE RETURN')"
            Dim searchCommand As New SqlCeCommand(GcQuery, sqlcon)
            searchCommand.Parameters.AddWithValue("@SearchWord", Trim(CodeTextBox.Text) & "%")
            Rea = searchCommand.ExecuteReader

            ' With no serial row, the whole serial branch is skipped and the search goes to the
            ' auto-saved barcode lookup with every local still empty.
            If Rea.Read Then
                If Not Rea("Id") Is DBNull.Value Then
                    SavedBarcodeId = Rea("Id").ToString
                End If
                If Not Rea("SerialNo") Is DBNull.Value Then
                    BarcodeValue = Rea("SerialNo").ToString
                End If
                ' PriceListNumber picks the price column: 0 takes SalePrice, 1 takes SalePrice2, 2
                ' takes SalePrice3, and any other value falls back to SalePrice. The same mapping
                ' is used for the product-price array and the ProductMaster row below.
                Select Case PriceCategory
                    Case 0
                        If Not Rea("SalePrice") Is DBNull.Value Then
                            ' The serial price is formatted as soon as it is read. MinSalePrice
                            ' and MRP below are kept as raw ToString text, and only the minimum
                            ' price is formatted later.
                            BarcodeSalePrice = AppUtilities.FormatAmount(Rea("SalePrice"))
                        End If
                    Case 1
                        If Not Rea("SalePrice2") Is DBNull.Value Then
                            BarcodeSalePrice = AppUtilities.FormatAmount(Rea("SalePrice2"))
                        End If
                    Case 2
                        If Not Rea("SalePrice3") Is DBNull.Value Then
                            BarcodeSalePrice = AppUtilities.FormatAmount(Rea("SalePrice3"))
                        End If
                    Case Else
                        If Not Rea("SalePrice") Is DBNull.Value Then
                            BarcodeSalePrice = AppUtilities.FormatAmount(Rea("SalePrice"))
                        End If
                End Select
                ' A null MinSalePrice or MRP leaves its local empty. An empty minimum later means
                ' no minimum conversion, and an empty MRP clears MrpTextBox unless another source
                ' fills it first.
                If Not Rea("MinSalePrice") Is DBNull.Value Then
                    BarcodeMinSalePrice = Rea("MinSalePrice").ToString
                End If
                If Not Rea("MRP") Is DBNull.Value Then
                    barcodeMRP = Rea("MRP").ToString
                End If
                ' An empty BarcodeSalePrice means the serial row had no price in the chosen
                ' column. With the price list enabled, GetProductPrices is asked for the product's
                ' prices. The code reads index 0 as MRP, 1 as minimum price, and 2, 3 and 4 as the
                ' sale price for PriceCategory 0, 1 and 2. Example: PriceCategory 1 and an array
                ' of 500, 400, 450, 440 and empty gives MRP 500, minimum 400 and sale price 440.
                If BarcodeSalePrice = String.Empty Then
                    If My.Forms.DashboardForm.UseProductPriceList Then
                        ' ToString on a null ProductId yields an empty string, so the price list
                        ' is then asked for an empty Id; the null check on ProductId comes later.
                        Dim hms() As String = BillingData.GetProductPrices(Rea("ProductId").ToString)
                        ' Only a non-empty element 2 switches to the price list. When it does, MRP
                        ' and minimum price are replaced outright, even by empty strings, so the
                        ' serial row's own MRP and minimum are dropped.
                        If hms(2) <> String.Empty Then
                            If hms(0) <> String.Empty Then
                                barcodeMRP = hms(0)
                            Else
                                barcodeMRP = String.Empty
                            End If
                            If hms(1) <> String.Empty Then
                                BarcodeMinSalePrice = hms(1)
                            Else
                                BarcodeMinSalePrice = String.Empty
                            End If
                            ' If the array entry for the chosen category is empty,
                            ' BarcodeSalePrice stays empty, and the ProductMaster branch below
                            ' supplies the sale and minimum price, plus MRP when that column is
                            ' non-null.
                            Select Case PriceCategory
                                Case 0
                                    BarcodeSalePrice = hms(2)
                                Case 1
                                    BarcodeSalePrice = hms(3)
                                Case 2
                                    BarcodeSalePrice = hms(4)
                                Case Else
                                    BarcodeSalePrice = hms(2)
                            End Select
                        End If
                    End If
                End If

                ' A null ProductId skips the product fill. The search goes on to the auto-saved
                ' barcode table, still holding the MRP and minimum price taken from this serial
                ' row or the price list.
                If Not Rea("ProductId") Is DBNull.Value Then
                    ' Only rows with InternalProduct 0 and Status 1 load. A product that fails
                    ' either test reads no row, and the search continues at the auto-saved barcode
                    ' lookup with the held values.
                    GcQuery = "Select Id, ProductName, SalePrice, UoM, SaleDiscount, Description, SerialTracking, MinSalePrice, MRP, SalePrice2, SalePrice3, CessRate, IgstRate, SecondUnit from ProductMaster where InternalProduct = 0 and Status = 1 and Id = @ProductId"
                    ' The Id is copied out before Rea is closed, because a closed reader's columns
                    ' can no longer be read and Rea is reused for the master query.
                    Dim ProductIdValue As Object = Rea("ProductId")
                    Rea.Close()
                    Dim processagt_item As New SqlCeCommand(GcQuery, sqlcon)
                    processagt_item.Parameters.AddWithValue("@ProductId", ProductIdValue)
                    Rea = processagt_item.ExecuteReader

                    If Rea.Read Then
                        If Not Rea("ProductName") Is DBNull.Value Then
                            ' The name is set while FilterProductList is detached, so it does not
                            ' run. The handler is attached right after, which leaves it attached
                            ' once from here on, since it was also detached at the start. A null
                            ' ProductName leaves ItemTextBox unchanged and the handler detached
                            ' until the Finally block.
                            RemoveHandler ItemTextBox.TextChanged, AddressOf FilterProductList
                            ItemTextBox.Text = Rea("ProductName").ToString
                            AddHandler ItemTextBox.TextChanged, AddressOf FilterProductList
                        End If

                        ' ProcessQuantityChange is detached while the unit box's items and text
                        ' change, so clearing and refilling the list does not run it before the
                        ' unit is set.
                        RemoveHandler UomComboBox.SelectedIndexChanged, AddressOf ProcessQuantityChange
                        ' When Defaults.ShowLogo is True, the unit list is rebuilt from the row.
                        ' DataSource is set to Nothing first because WinForms throws on
                        ' Items.Clear while a ComboBox is bound; UoM and SecondUnit then become
                        ' its only items. A null UoM with a SecondUnit gives a one-item list whose
                        ' text is not set here. Otherwise only the text is set, to UoM or empty.
                        ' ListeningPageNumber ends False either way.
                        If Defaults.ShowLogo = True Then
                            UomComboBox.DataSource = Nothing
                            UomComboBox.Items.Clear()
                            If Not Rea("UoM") Is DBNull.Value Then
                                UomComboBox.Items.Add(Rea("UoM").ToString)
                                UomComboBox.Text = Rea("UoM").ToString
                            End If
                            If Not Rea("SecondUnit") Is DBNull.Value Then
                                UomComboBox.Items.Add(Rea("SecondUnit").ToString)
                            End If
                            ListeningPageNumber = False
                        Else
                            If Not Rea("UoM") Is DBNull.Value Then
                                UomComboBox.Text = Rea("UoM").ToString
                            Else
                                UomComboBox.Text = ""
                            End If
                            ListeningPageNumber = False
                        End If
                        AddHandler UomComboBox.SelectedIndexChanged, AddressOf ProcessQuantityChange
                        ' ProductCategory1 is looked up by product Id and ProductTypeName by the
                        ' name now in ItemTextBox. If ProductName was null, the box was not set
                        ' above, so the type lookup uses whatever text it still holds. Only a
                        ' ProductTypeName of Product with category Apparel or Footwear can get a
                        ' rate other than the product's own below.
                        Dim ProductCategory1 As String = BillingData.GetProductType(Rea("Id").ToString)
                        Dim ProductTypeName As String = BillingData.GetProductTypeByName(ItemTextBox.Text)
                        Dim MinPriceDivisor As Decimal
                        ' An empty BarcodeSalePrice here means neither the serial row nor the
                        ' price list gave a price, so the minimum and sale price both come from
                        ' ProductMaster. Otherwise the Else branch converts the values already
                        ' held. MRP is taken from the master row only when that column is
                        ' non-null.
                        If BarcodeSalePrice = String.Empty Then
                            If Not Rea("MRP") Is DBNull.Value Then
                                barcodeMRP = Rea("MRP").ToString
                            End If
                            If Not Rea("MinSalePrice") Is DBNull.Value Then
                                ' Every price block applies the same rule. Non GST and Bill of
                                ' Supply invoices use the stored price as it is. Any other invoice
                                ' type uses it as it is when SalePriceExcludesTax is True, and
                                ' otherwise treats it as tax-inclusive and divides it down to net.
                                ' TypeComboBox must have a selected item, or ToString on Nothing
                                ' throws.
                                If TypeComboBox.SelectedItem.ToString = "Non GST" Or TypeComboBox.SelectedItem.ToString = "Bill of Supply" Then
                                    BarcodeMinSalePrice = AppUtilities.FormatAmount(Rea("MinSalePrice"))
                                Else
                                    If My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                                        BarcodeMinSalePrice = AppUtilities.FormatAmount(Rea("MinSalePrice"))
                                    Else
                                        ' The rate starts as element 2 of the product's tax rates.
                                        ' For a Product in Apparel, a set ApparelPriceLimit with
                                        ' the stored price at or below it swaps in ApparelTaxRate;
                                        ' above the limit, or with no limit, the product rate
                                        ' stays. Each GoTo lands on the label straight after the
                                        ' block, so it only skips to the conversion. Example:
                                        ' Apparel, price 800, limit 1000, product rate 12, apparel
                                        ' rate 5 gives 5; a price of 1200 gives 12.
                                        Dim igstRate As String = BillingData.GetProductTaxRatesByName(Rea("ProductName").ToString)(2)
                                        If ProductTypeName = "Product" Then
                                            If ProductCategory1 = "Apparel" Then
                                                If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty Then
                                                    If Convert.ToDouble(CDec(Rea("MinSalePrice"))) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                                        igstRate = My.Forms.DashboardForm.ApparelTaxRate
                                                    Else
                                                        GoTo PdLine
                                                    End If
                                                Else
                                                    GoTo PdLine
                                                End If
                                            ElseIf ProductCategory1 = "Footwear" Then
                                                If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty Then
                                                    If Convert.ToDouble(CDec(Rea("MinSalePrice"))) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                                        ' Footwear above its limit has no Else, but falling
                                                        ' out of the If reaches the same label, so it keeps
                                                        ' the product rate just as Apparel does.
                                                        igstRate = My.Forms.DashboardForm.FootwearTaxRate
                                                    End If
                                                Else
                                                    GoTo PdLine
                                                End If
                                            End If
                                        End If
PdLine:
                                        ' Net = stored price / (1 + rate / 100), rounded to two
                                        ' places by Format before FormatAmount. Example: a minimum
                                        ' of 1180 at rate 18 gives 1180 / 1.18 = 1000, shown as
                                        ' 1000.00. An empty rate leaves the price unconverted.
                                        ' Unlike the sale-price blocks, this one does not write
                                        ' ItemTaxRate, so the tax box follows the sale price's
                                        ' rate.
                                        If igstRate <> "" Then
                                            MinPriceDivisor = CDec(igstRate) / 100
                                            MinPriceDivisor = MinPriceDivisor + 1
                                            MinPriceDivisor = CDec(Rea("MinSalePrice")) / MinPriceDivisor
                                            BarcodeMinSalePrice = AppUtilities.FormatAmount(Format(MinPriceDivisor, "0.00"))
                                        Else
                                            BarcodeMinSalePrice = AppUtilities.FormatAmount(Rea("MinSalePrice"))
                                        End If
                                    End If
                                End If
                            End If
                            ' The sale price for PriceCategory goes straight into
                            ' SalePriceTextBox. Every branch except Non GST and Bill of Supply
                            ' records the rate it used in ItemTaxRate, so the tax box matches the
                            ' conversion. The minimum and the sale price are each tested against
                            ' the limit separately, so an Apparel item can have its minimum
                            ' converted at one rate and its sale price at another.
                            Select Case PriceCategory
                                Case 0
                                    If Not Rea("SalePrice") Is DBNull.Value Then
                                        If TypeComboBox.SelectedItem.ToString = "Non GST" Or TypeComboBox.SelectedItem.ToString = "Bill of Supply" Then
                                            SalePriceTextBox.Text = AppUtilities.FormatAmount(Rea("SalePrice"))
                                        Else
                                            If My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                                                SalePriceTextBox.Text = AppUtilities.FormatAmount(Rea("SalePrice"))
                                                ' With prices excluding tax, the price is kept and
                                                ' the product's own rate is recorded; the Apparel
                                                ' and Footwear limits are not applied on this
                                                ' branch.
                                                ItemTaxRate = BillingData.GetProductTaxRatesByName(Rea("ProductName").ToString)(2)
                                            Else
                                                Dim igstRate As String = BillingData.GetProductTaxRatesByName(Rea("ProductName").ToString)(2)
                                                If ProductTypeName.ToString = "Product" Then
                                                    If ProductCategory1 = "Apparel" Then
                                                        If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty Then
                                                            ' The limit is checked against the stored,
                                                            ' tax-inclusive price, not the net. Example:
                                                            ' SalePrice 1050 with limit 1000 is above it, so the
                                                            ' product rate applies even though 1050 / 1.05 would
                                                            ' be exactly 1000.
                                                            If Convert.ToDouble(CDec(Rea("SalePrice"))) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                                                igstRate = My.Forms.DashboardForm.ApparelTaxRate
                                                            Else
                                                                GoTo PdLine_1
                                                            End If
                                                        Else
                                                            GoTo PdLine_1
                                                        End If
                                                    ElseIf ProductCategory1 = "Footwear" Then
                                                        If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty Then
                                                            If Convert.ToDouble(CDec(Rea("SalePrice"))) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                                                igstRate = My.Forms.DashboardForm.FootwearTaxRate
                                                            End If
                                                        Else
                                                            GoTo PdLine_1
                                                        End If
                                                    End If
                                                End If
PdLine_1:
                                                ' ItemTaxRate takes the rate actually used, so an
                                                ' Apparel item under its limit shows the apparel
                                                ' rate. Example: SalePrice 525 at apparel rate 5
                                                ' gives 525 / 1.05 = 500, shown as 500.00, and on a
                                                ' GST invoice the tax box shows 5 formatted.
                                                ItemTaxRate = igstRate
                                                Dim PriceDivisor As Decimal
                                                If igstRate <> "" Then
                                                    PriceDivisor = CDec(igstRate) / 100
                                                    PriceDivisor = PriceDivisor + 1
                                                    PriceDivisor = CDec(Rea("SalePrice")) / PriceDivisor
                                                    SalePriceTextBox.Text = AppUtilities.FormatAmount(Format(PriceDivisor, "0.00"))
                                                Else
                                                    ' An empty rate from the tax lookup leaves the
                                                    ' stored price unconverted and sets ItemTaxRate to
                                                    ' empty.
                                                    SalePriceTextBox.Text = AppUtilities.FormatAmount(Rea("SalePrice"))
                                                End If
                                            End If
                                        End If
                                    End If
                                ' SalePrice2 is handled like SalePrice. When it is null, the sale
                                ' price box is not set here, but a GST invoice still records the
                                ' product rate in ItemTaxRate. Case 0 and Case Else have no such
                                ' branch, so a null SalePrice leaves ItemTaxRate empty.
                                Case 1
                                    If Not Rea("SalePrice2") Is DBNull.Value Then
                                        If TypeComboBox.SelectedItem.ToString = "Non GST" Or TypeComboBox.SelectedItem.ToString = "Bill of Supply" Then
                                            SalePriceTextBox.Text = AppUtilities.FormatAmount(Rea("SalePrice2"))
                                        Else
                                            If My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                                                SalePriceTextBox.Text = AppUtilities.FormatAmount(Rea("SalePrice2"))
                                                ItemTaxRate = BillingData.GetProductTaxRatesByName(Rea("ProductName").ToString)(2)
                                            Else
                                                Dim igstRate As String = BillingData.GetProductTaxRatesByName(Rea("ProductName").ToString)(2)
                                                If ProductTypeName.ToString = "Product" Then
                                                    If ProductCategory1 = "Apparel" Then
                                                        If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty Then
                                                            If Convert.ToDouble(CDec(Rea("SalePrice2"))) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                                                igstRate = My.Forms.DashboardForm.ApparelTaxRate
                                                            Else
                                                                GoTo PdLine_2
                                                            End If
                                                        Else
                                                            GoTo PdLine_2
                                                        End If
                                                    ElseIf ProductCategory1 = "Footwear" Then
                                                        If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty Then
                                                            If Convert.ToDouble(CDec(Rea("SalePrice2"))) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                                                igstRate = My.Forms.DashboardForm.FootwearTaxRate
                                                            End If
                                                        Else
                                                            GoTo PdLine_2
                                                        End If
                                                    End If
                                                End If
PdLine_2:
                                                ItemTaxRate = igstRate
                                                Dim PriceDivisor As Decimal
                                                If igstRate <> "" Then
                                                    PriceDivisor = CDec(igstRate) / 100
                                                    PriceDivisor = PriceDivisor + 1
                                                    ' Example: SalePrice2 2240 at rate 12 gives 2240 /
                                                    ' 1.12 = 2000, shown as 2000.00.
                                                    PriceDivisor = CDec(Rea("SalePrice2")) / PriceDivisor
                                                    SalePriceTextBox.Text = AppUtilities.FormatAmount(Format(PriceDivisor, "0.00"))
                                                Else
                                                    SalePriceTextBox.Text = AppUtilities.FormatAmount(Rea("SalePrice2"))
                                                End If
                                            End If
                                        End If
                                    Else
                                        If TypeComboBox.SelectedItem.ToString = "GST" Then
                                            ItemTaxRate = BillingData.GetProductTaxRatesByName(Rea("ProductName").ToString)(2)
                                        End If
                                    End If
                                ' SalePrice3 follows the Case 1 pattern, including recording the
                                ' product rate on a GST invoice when the column is null.
                                Case 2
                                    If Not Rea("SalePrice3") Is DBNull.Value Then
                                        If TypeComboBox.SelectedItem.ToString = "Non GST" Or TypeComboBox.SelectedItem.ToString = "Bill of Supply" Then
                                            SalePriceTextBox.Text = AppUtilities.FormatAmount(Rea("SalePrice3"))
                                        Else
                                            If My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                                                SalePriceTextBox.Text = AppUtilities.FormatAmount(Rea("SalePrice3"))
                                                ItemTaxRate = BillingData.GetProductTaxRatesByName(Rea("ProductName").ToString)(2)
                                            Else
                                                Dim igstRate As String = BillingData.GetProductTaxRatesByName(Rea("ProductName").ToString)(2)
                                                If ProductTypeName.ToString = "Product" Then
                                                    If ProductCategory1 = "Apparel" Then
                                                        If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty Then
                                                            If Convert.ToDouble(CDec(Rea("SalePrice3"))) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                                                igstRate = My.Forms.DashboardForm.ApparelTaxRate
                                                            Else
                                                                GoTo PdLine_3
                                                            End If
                                                        Else
                                                            GoTo PdLine_3
                                                        End If
                                                    ElseIf ProductCategory1 = "Footwear" Then
                                                        If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty Then
                                                            If Convert.ToDouble(CDec(Rea("SalePrice3"))) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                                                igstRate = My.Forms.DashboardForm.FootwearTaxRate
                                                            End If
                                                        Else
                                                            GoTo PdLine_3
                                                        End If
                                                    End If
                                                End If
PdLine_3:
                                                ItemTaxRate = igstRate
                                                Dim PriceDivisor As Decimal
                                                If igstRate <> "" Then
                                                    PriceDivisor = CDec(igstRate) / 100
                                                    PriceDivisor = PriceDivisor + 1
                                                    ' Example: SalePrice3 236 at rate 18 gives 236 /
                                                    ' 1.18 = 200, shown as 200.00.
                                                    PriceDivisor = CDec(Rea("SalePrice3")) / PriceDivisor
                                                    SalePriceTextBox.Text = AppUtilities.FormatAmount(Format(PriceDivisor, "0.00"))
                                                Else
                                                    SalePriceTextBox.Text = AppUtilities.FormatAmount(Rea("SalePrice3"))
                                                End If
                                            End If
                                        End If
                                    Else
                                        If TypeComboBox.SelectedItem.ToString = "GST" Then
                                            ItemTaxRate = BillingData.GetProductTaxRatesByName(Rea("ProductName").ToString)(2)
                                        End If
                                    End If
                                ' Any PriceCategory other than 0, 1 or 2, for example 3, is priced
                                ' from SalePrice exactly as in Case 0.
                                Case Else
                                    If Not Rea("SalePrice") Is DBNull.Value Then
                                        If TypeComboBox.SelectedItem.ToString = "Non GST" Or TypeComboBox.SelectedItem.ToString = "Bill of Supply" Then
                                            SalePriceTextBox.Text = AppUtilities.FormatAmount(Rea("SalePrice"))
                                        Else
                                            If My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                                                SalePriceTextBox.Text = AppUtilities.FormatAmount(Rea("SalePrice"))
                                                ItemTaxRate = BillingData.GetProductTaxRatesByName(Rea("ProductName").ToString)(2)
                                            Else
                                                Dim igstRate As String = BillingData.GetProductTaxRatesByName(Rea("ProductName").ToString)(2)
                                                If ProductTypeName.ToString = "Product" Then
                                                    If ProductCategory1 = "Apparel" Then
                                                        If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty Then
                                                            If Convert.ToDouble(CDec(Rea("SalePrice"))) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                                                igstRate = My.Forms.DashboardForm.ApparelTaxRate
                                                            Else
                                                                GoTo PdLine_4
                                                            End If
                                                        Else
                                                            GoTo PdLine_4
                                                        End If
                                                    ElseIf ProductCategory1 = "Footwear" Then
                                                        If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty Then
                                                            If Convert.ToDouble(CDec(Rea("SalePrice"))) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                                                igstRate = My.Forms.DashboardForm.FootwearTaxRate
                                                            End If
                                                        Else
                                                            GoTo PdLine_4
                                                        End If
                                                    End If
                                                End If
PdLine_4:
                                                ItemTaxRate = igstRate
                                                Dim PriceDivisor As Decimal
                                                If igstRate <> "" Then
                                                    PriceDivisor = CDec(igstRate) / 100
                                                    PriceDivisor = PriceDivisor + 1
                                                    PriceDivisor = CDec(Rea("SalePrice")) / PriceDivisor
                                                    SalePriceTextBox.Text = AppUtilities.FormatAmount(Format(PriceDivisor, "0.00"))
                                                Else
                                                    SalePriceTextBox.Text = AppUtilities.FormatAmount(Rea("SalePrice"))
                                                End If
                                            End If
                                        End If
                                    End If
                            End Select
                        Else
                            ' Here BarcodeSalePrice came from the serial row or the price list.
                            ' The minimum price is converted from the held string when it is
                            ' non-empty, by the same invoice-type and rate rules. CDec must be
                            ' able to parse that string, or the call throws and only the Finally
                            ' block's cleanup runs.
                            If BarcodeMinSalePrice <> String.Empty Then
                                If TypeComboBox.SelectedItem.ToString = "Non GST" Or TypeComboBox.SelectedItem.ToString = "Bill of Supply" Then
                                    BarcodeMinSalePrice = AppUtilities.FormatAmount(BarcodeMinSalePrice)
                                Else
                                    If My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                                        BarcodeMinSalePrice = AppUtilities.FormatAmount(BarcodeMinSalePrice)
                                    Else
                                        Dim igstRate As String = BillingData.GetProductTaxRatesByName(Rea("ProductName").ToString)(2)
                                        If ProductTypeName = "Product" Then
                                            If ProductCategory1 = "Apparel" Then
                                                If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty Then
                                                    If Convert.ToDouble(CDec(BarcodeMinSalePrice)) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                                        igstRate = My.Forms.DashboardForm.ApparelTaxRate
                                                    Else
                                                        GoTo PdLine_5
                                                    End If
                                                Else
                                                    GoTo PdLine_5
                                                End If
                                            ElseIf ProductCategory1 = "Footwear" Then
                                                If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty Then
                                                    ' Example: Footwear, minimum 950, limit 1000,
                                                    ' footwear rate 5 gives 950 / 1.05 = 904.76.
                                                    If Convert.ToDouble(CDec(BarcodeMinSalePrice)) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                                        igstRate = My.Forms.DashboardForm.FootwearTaxRate
                                                    End If
                                                Else
                                                    GoTo PdLine_5
                                                End If
                                            End If
                                        End If
PdLine_5:
                                        If igstRate <> "" Then
                                            Dim PriceDivisor As Decimal
                                            PriceDivisor = CDec(igstRate) / 100
                                            PriceDivisor = PriceDivisor + 1
                                            PriceDivisor = CDec(BarcodeMinSalePrice) / PriceDivisor
                                            BarcodeMinSalePrice = AppUtilities.FormatAmount(Format(PriceDivisor, "0.00"))
                                        Else
                                            BarcodeMinSalePrice = AppUtilities.FormatAmount(BarcodeMinSalePrice)
                                        End If
                                    End If
                                End If
                            End If
                            ' For Non GST and Bill of Supply, the held price goes straight to the
                            ' box and ItemTaxRate stays empty. In the other branches,
                            ' BarcodeSalePrice is replaced by its net or formatted value, then
                            ' written to the box and formatted once more.
                            If TypeComboBox.SelectedItem.ToString = "Non GST" Or TypeComboBox.SelectedItem.ToString = "Bill of Supply" Then
                                SalePriceTextBox.Text = AppUtilities.FormatAmount(BarcodeSalePrice)
                            Else
                                If My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                                    BarcodeSalePrice = AppUtilities.FormatAmount(BarcodeSalePrice)
                                    ItemTaxRate = BillingData.GetProductTaxRatesByName(Rea("ProductName").ToString)(2)
                                Else
                                    Dim igstRate As String = BillingData.GetProductTaxRatesByName(Rea("ProductName").ToString)(2)
                                    If ProductTypeName.ToString = "Product" Then
                                        If ProductCategory1 = "Apparel" Then
                                            If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty Then
                                                If Convert.ToDouble(CDec(BarcodeSalePrice)) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                                    igstRate = My.Forms.DashboardForm.ApparelTaxRate
                                                Else
                                                    GoTo PdLine_6
                                                End If
                                            Else
                                                GoTo PdLine_6
                                            End If
                                        ElseIf ProductCategory1 = "Footwear" Then
                                            If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty Then
                                                If Convert.ToDouble(CDec(BarcodeSalePrice)) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                                    igstRate = My.Forms.DashboardForm.FootwearTaxRate
                                                End If
                                            Else
                                                GoTo PdLine_6
                                            End If
                                        End If
                                    End If
PdLine_6:
                                    ' Example: held price 1120, rate 12, and no Apparel or
                                    ' Footwear category gives 1120 / 1.12 = 1000, shown as
                                    ' 1000.00; on a GST invoice the tax box shows 12 formatted.
                                    ItemTaxRate = igstRate
                                    If igstRate <> "" Then
                                        Dim PriceDivisor As Decimal
                                        PriceDivisor = CDec(igstRate) / 100
                                        PriceDivisor = PriceDivisor + 1
                                        PriceDivisor = CDec(BarcodeSalePrice) / PriceDivisor
                                        BarcodeSalePrice = AppUtilities.FormatAmount(Format(PriceDivisor, "0.00"))
                                    Else
                                        BarcodeSalePrice = AppUtilities.FormatAmount(BarcodeSalePrice)
                                    End If
                                End If
                                SalePriceTextBox.Text = AppUtilities.FormatAmount(BarcodeSalePrice)
                            End If
                        End If

                        ' The discount is read from ProductMaster in both paths, never from the
                        ' serial row. A null clears the box so no earlier discount carries over.
                        If Not Rea("SaleDiscount") Is DBNull.Value Then
                            ProductDiscountTextBox.Text = AppUtilities.FormatAmount(Rea("SaleDiscount"))
                        Else
                            ProductDiscountTextBox.Text = ""
                        End If
                        If Not Rea("Description") Is DBNull.Value Then
                            ProductDescriptionTextBox.Text = Rea("Description").ToString
                        Else
                            ProductDescriptionTextBox.Text = ""
                        End If
                        ' A quantity already typed is kept; a blank one becomes 1, so a fresh scan
                        ' gives a one-unit line.
                        If Trim(QuantityTextBox.Text) = "" Then
                            QuantityTextBox.Text = "1"
                        End If

                        ' Total = quantity × sale price, less the discount as a percentage of that
                        ' product. Val reads only the leading number. Example: quantity 2, price
                        ' 761.90 and discount 10 gives 1523.80 − 152.38 = 1371.42.
                        Dim GcAmount As Decimal = 0.0

                        ' A quantity of zero or below, or text Val cannot read, shows a zero total
                        ' and skips the discount.
                        If Val(QuantityTextBox.Text) <= 0.0 Then
                            TotalPriceTextBox.Text = AppUtilities.FormatAmount(GcAmount)
                        Else
                            GcAmount = Val(QuantityTextBox.Text) * Val(SalePriceTextBox.Text)
                            Dim GcDiscount As Decimal = 0.0
                            If Val(ProductDiscountTextBox.Text) > 0.0 Then
                                ' The discount applies only when positive; a negative or
                                ' unreadable discount is ignored rather than added.
                                GcDiscount = Convert.ToDouble(GcAmount) * Val(ProductDiscountTextBox.Text) / 100
                            End If
                            GcAmount -= GcDiscount
                            TotalPriceTextBox.Text = AppUtilities.FormatAmount(Math.Round(GcAmount, 2))
                            TotalPriceTextBox.Text = AppUtilities.FormatAmount(GcAmount)
                        End If
                        ' Cess is copied only when GstCessEnabled is set and the invoice is GST; a
                        ' null CessRate leaves the box as it was.
                        If My.Forms.DashboardForm.GstCessEnabled = True Then
                            If TypeComboBox.SelectedItem.ToString = "GST" Then
                                If Not Rea("CessRate") Is DBNull.Value Then
                                    ' Val turns the stored rate into a number, so the box shows it
                                    ' unformatted, such as 12 rather than 12.00.
                                    CessComboBox.Text = Val(Rea("CessRate"))
                                End If
                            End If
                        End If
                        If TypeComboBox.SelectedItem.ToString = "GST" Then
                            ' The tax box is written only for GST invoices, from whichever rate
                            ' the price branches recorded.
                            ItemTaxComboBox.Text = AppUtilities.FormatAmount(Val(ItemTaxRate))
                        End If
                        UomComboBox.Focus()
                        ' An MRP without a fractional part is shown as a whole number. 250.00
                        ' gives Val 250 and CInt 250, so 250 is shown; 249.75 gives 249.75 against
                        ' 250, so the text is kept. An empty MRP clears the box.
                        If barcodeMRP <> String.Empty Then
                            If Val(barcodeMRP) = CInt(barcodeMRP) Then
                                MrpTextBox.Text = CInt(barcodeMRP)
                            Else
                                MrpTextBox.Text = barcodeMRP
                            End If
                        Else
                            MrpTextBox.Text = barcodeMRP
                        End If
                        ' When prices include tax, PrevMinPrice holds the minimum price after
                        ' conversion to net, not the stored value.
                        PrevMinPrice = BarcodeMinSalePrice
                        ' ShowStockInfo gets the product Id, the source tag STOCK SERIALS, the
                        ' serial row's Id, the MRP text, the minimum price after conversion, the
                        ' trimmed unit and 1. The auto-saved path passes PRODUCT MASTER and an
                        ' empty serial Id instead.
                        ShowStockInfo(Rea("Id").ToString, "STOCK SERIALS", SavedBarcodeId, barcodeMRP, BarcodeMinSalePrice, Trim(UomComboBox.Text), "1")
                        ' The code box is cleared only after a successful fill; the picker
                        ' hand-off and the no-match branch leave the code in it.
                        CodeTextBox.Text = ""
                        Rea.Close()
                        sqlcon.Close()
                        ' Exit Sub still runs the Finally block, which closes the reader and
                        ' connection again and keeps the handler attached once.
                        Exit Sub
                    End If
                End If
            End If
            ' Reached when no serial row matched, the serial row's ProductId was null, or its
            ' product failed the ProductMaster filter. Whichever reader Rea holds is closed before
            ' the next query.
            Rea.Close()
            ' Unlike the serial search, this is an exact match on BarcodeId with no wildcard. TOP
            ' 1 with ORDER BY ID DESC takes the row with the highest ID when the same barcode was
            ' saved more than once.
            GcQuery = "Select TOP 1 ProductId from BarcodeAutoSaved where BarcodeId = @SearchWord ORDER BY ID DESC"
            Dim processagt_BarcodeId As New SqlCeCommand(GcQuery, sqlcon)
            processagt_BarcodeId.Parameters.AddWithValue("@SearchWord", Trim(CodeTextBox.Text))
            Rea = processagt_BarcodeId.ExecuteReader

            If Rea.Read Then
                If Not Rea("ProductId") Is DBNull.Value Then
                    GcQuery = "Select Id, ProductName, SalePrice, UoM, SaleDiscount, Description, SerialTracking, MinSalePrice, MRP, SalePrice2, SalePrice3, CessRate, IgstRate, SecondUnit from ProductMaster where InternalProduct = 0 and Status = 1 and Id = @ProductId"
                    ' Copied out before the close for the same reason as in the serial path.
                    Dim ProductIdValue As Object = Rea("ProductId")
                    Rea.Close()
                    Dim processagt_item As New SqlCeCommand(GcQuery, sqlcon)
                    processagt_item.Parameters.AddWithValue("@ProductId", ProductIdValue)
                    Rea = processagt_item.ExecuteReader

                    If Rea.Read Then
                        If Not Rea("ProductName") Is DBNull.Value Then
                            RemoveHandler ItemTextBox.TextChanged, AddressOf FilterProductList
                            ItemTextBox.Text = Rea("ProductName").ToString
                            AddHandler ItemTextBox.TextChanged, AddressOf FilterProductList
                        End If

                        ' The unit box is filled exactly as in the serial path, with
                        ' ProcessQuantityChange detached meanwhile.
                        RemoveHandler UomComboBox.SelectedIndexChanged, AddressOf ProcessQuantityChange
                        If Defaults.ShowLogo = True Then
                            UomComboBox.DataSource = Nothing
                            UomComboBox.Items.Clear()
                            If Not Rea("UoM") Is DBNull.Value Then
                                UomComboBox.Items.Add(Rea("UoM").ToString)
                                UomComboBox.Text = Rea("UoM").ToString
                            End If
                            If Not Rea("SecondUnit") Is DBNull.Value Then
                                UomComboBox.Items.Add(Rea("SecondUnit").ToString)
                            End If
                            ListeningPageNumber = False
                        Else
                            If Not Rea("UoM") Is DBNull.Value Then
                                UomComboBox.Text = Rea("UoM").ToString
                            Else
                                UomComboBox.Text = ""
                            End If
                            ListeningPageNumber = False
                        End If
                        AddHandler UomComboBox.SelectedIndexChanged, AddressOf ProcessQuantityChange
                        ' MRP is replaced only by a non-null master value. Otherwise barcodeMRP
                        ' keeps whatever a serial row or the price list left in it earlier, or
                        ' stays empty.
                        If Not Rea("MRP") Is DBNull.Value Then
                            barcodeMRP = Rea("MRP").ToString
                        End If
                        Dim ProductCategory1 As String = BillingData.GetProductType(Rea("Id").ToString)
                        Dim ProductTypeName As String = BillingData.GetProductTypeByName(ItemTextBox.Text)
                        ' The minimum price here always comes from ProductMaster, since this path
                        ' has no serial or price-list value to prefer. A null MinSalePrice keeps
                        ' any value carried over from the serial row.
                        Dim MinPriceDivisor As Decimal
                        If Not Rea("MinSalePrice") Is DBNull.Value Then
                            ' The same invoice-type and rate rules as the serial path's master
                            ' branch apply to the master MinSalePrice.
                            If TypeComboBox.SelectedItem.ToString = "Non GST" Or TypeComboBox.SelectedItem.ToString = "Bill of Supply" Then
                                BarcodeMinSalePrice = AppUtilities.FormatAmount(Rea("MinSalePrice"))
                            Else
                                If My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                                    BarcodeMinSalePrice = AppUtilities.FormatAmount(Rea("MinSalePrice"))
                                Else
                                    ' Example: an Apparel minimum of 900 under limit 1000 at
                                    ' apparel rate 5 gives 900 / 1.05 = 857.14. With no
                                    ' ApparelPriceLimit set, the product rate is used instead.
                                    Dim igstRate As String = BillingData.GetProductTaxRatesByName(Rea("ProductName").ToString)(2)
                                    If ProductTypeName = "Product" Then
                                        If ProductCategory1 = "Apparel" Then
                                            If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty Then
                                                If Convert.ToDouble(CDec(Rea("MinSalePrice"))) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                                    igstRate = My.Forms.DashboardForm.ApparelTaxRate
                                                Else
                                                    GoTo PdLine_7
                                                End If
                                            Else
                                                GoTo PdLine_7
                                            End If
                                        ElseIf ProductCategory1 = "Footwear" Then
                                            If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty Then
                                                If Convert.ToDouble(CDec(Rea("MinSalePrice"))) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                                    igstRate = My.Forms.DashboardForm.FootwearTaxRate
                                                End If
                                            Else
                                                GoTo PdLine_7
                                            End If
                                        End If
                                    End If
PdLine_7:
                                    If igstRate <> "" Then
                                        MinPriceDivisor = CDec(igstRate) / 100
                                        MinPriceDivisor = MinPriceDivisor + 1
                                        MinPriceDivisor = CDec(Rea("MinSalePrice")) / MinPriceDivisor
                                        BarcodeMinSalePrice = AppUtilities.FormatAmount(Format(MinPriceDivisor, "0.00"))
                                    Else
                                        BarcodeMinSalePrice = AppUtilities.FormatAmount(Rea("MinSalePrice"))
                                    End If
                                End If
                            End If
                        End If
                        ' Sale price selection repeats the master-row branch of the serial path.
                        ' Example: PriceCategory 2 with a null SalePrice3 on a GST invoice leaves
                        ' the sale price box unset and records the product rate. The total below
                        ' then multiplies by whatever the box already held.
                        Select Case PriceCategory
                            Case 0
                                If Not Rea("SalePrice") Is DBNull.Value Then
                                    If TypeComboBox.SelectedItem.ToString = "Non GST" Or TypeComboBox.SelectedItem.ToString = "Bill of Supply" Then
                                        SalePriceTextBox.Text = AppUtilities.FormatAmount(Rea("SalePrice"))
                                    Else
                                        If My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                                            SalePriceTextBox.Text = AppUtilities.FormatAmount(Rea("SalePrice"))
                                            ItemTaxRate = BillingData.GetProductTaxRatesByName(Rea("ProductName").ToString)(2)
                                        Else
                                            Dim igstRate As String = BillingData.GetProductTaxRatesByName(Rea("ProductName").ToString)(2)
                                            If ProductTypeName.ToString = "Product" Then
                                                If ProductCategory1 = "Apparel" Then
                                                    If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty Then
                                                        If Convert.ToDouble(CDec(Rea("SalePrice"))) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                                            igstRate = My.Forms.DashboardForm.ApparelTaxRate
                                                        Else
                                                            GoTo PdLine_8
                                                        End If
                                                    Else
                                                        GoTo PdLine_8
                                                    End If
                                                ElseIf ProductCategory1 = "Footwear" Then
                                                    If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty Then
                                                        If Convert.ToDouble(CDec(Rea("SalePrice"))) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                                            igstRate = My.Forms.DashboardForm.FootwearTaxRate
                                                        End If
                                                    Else
                                                        GoTo PdLine_8
                                                    End If
                                                End If
                                            End If
PdLine_8:
                                            ItemTaxRate = igstRate
                                            Dim PriceDivisor As Decimal
                                            If igstRate <> "" Then
                                                PriceDivisor = CDec(igstRate) / 100
                                                PriceDivisor = PriceDivisor + 1
                                                ' Example: SalePrice 590 at rate 18 gives 590 / 1.18
                                                ' = 500, shown as 500.00.
                                                PriceDivisor = CDec(Rea("SalePrice")) / PriceDivisor
                                                SalePriceTextBox.Text = AppUtilities.FormatAmount(Format(PriceDivisor, "0.00"))
                                            Else
                                                SalePriceTextBox.Text = AppUtilities.FormatAmount(Rea("SalePrice"))
                                            End If
                                        End If
                                    End If
                                End If
                            Case 1
                                If Not Rea("SalePrice2") Is DBNull.Value Then
                                    If TypeComboBox.SelectedItem.ToString = "Non GST" Or TypeComboBox.SelectedItem.ToString = "Bill of Supply" Then
                                        SalePriceTextBox.Text = AppUtilities.FormatAmount(Rea("SalePrice2"))
                                    Else
                                        If My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                                            SalePriceTextBox.Text = AppUtilities.FormatAmount(Rea("SalePrice2"))
                                            ItemTaxRate = BillingData.GetProductTaxRatesByName(Rea("ProductName").ToString)(2)
                                        Else
                                            Dim igstRate As String = BillingData.GetProductTaxRatesByName(Rea("ProductName").ToString)(2)
                                            If ProductTypeName.ToString = "Product" Then
                                                If ProductCategory1 = "Apparel" Then
                                                    If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty Then
                                                        If Convert.ToDouble(CDec(Rea("SalePrice2"))) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                                            igstRate = My.Forms.DashboardForm.ApparelTaxRate
                                                        Else
                                                            GoTo PdLine_9
                                                        End If
                                                    Else
                                                        GoTo PdLine_9
                                                    End If
                                                ElseIf ProductCategory1 = "Footwear" Then
                                                    If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty Then
                                                        If Convert.ToDouble(CDec(Rea("SalePrice2"))) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                                            igstRate = My.Forms.DashboardForm.FootwearTaxRate
                                                        End If
                                                    Else
                                                        GoTo PdLine_9
                                                    End If
                                                End If
                                            End If
PdLine_9:
                                            ItemTaxRate = igstRate
                                            Dim PriceDivisor As Decimal
                                            If igstRate <> "" Then
                                                PriceDivisor = CDec(igstRate) / 100
                                                PriceDivisor = PriceDivisor + 1
                                                PriceDivisor = CDec(Rea("SalePrice2")) / PriceDivisor
                                                SalePriceTextBox.Text = AppUtilities.FormatAmount(Format(PriceDivisor, "0.00"))
                                            Else
                                                SalePriceTextBox.Text = AppUtilities.FormatAmount(Rea("SalePrice2"))
                                            End If
                                        End If
                                    End If
                                Else
                                    ' As in the serial path, a null SalePrice2 on a GST invoice
                                    ' still fills ItemTaxRate from the product.
                                    If TypeComboBox.SelectedItem.ToString = "GST" Then
                                        ItemTaxRate = BillingData.GetProductTaxRatesByName(Rea("ProductName").ToString)(2)
                                    End If
                                End If
                            Case 2
                                If Not Rea("SalePrice3") Is DBNull.Value Then
                                    If TypeComboBox.SelectedItem.ToString = "Non GST" Or TypeComboBox.SelectedItem.ToString = "Bill of Supply" Then
                                        SalePriceTextBox.Text = AppUtilities.FormatAmount(Rea("SalePrice3"))
                                    Else
                                        If My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                                            SalePriceTextBox.Text = AppUtilities.FormatAmount(Rea("SalePrice3"))
                                            ItemTaxRate = BillingData.GetProductTaxRatesByName(Rea("ProductName").ToString)(2)
                                        Else
                                            Dim igstRate As String = BillingData.GetProductTaxRatesByName(Rea("ProductName").ToString)(2)
                                            If ProductTypeName.ToString = "Product" Then
                                                If ProductCategory1 = "Apparel" Then
                                                    If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty Then
                                                        If Convert.ToDouble(CDec(Rea("SalePrice3"))) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                                            igstRate = My.Forms.DashboardForm.ApparelTaxRate
                                                        Else
                                                            GoTo PdLine_10
                                                        End If
                                                    Else
                                                        GoTo PdLine_10
                                                    End If
                                                ElseIf ProductCategory1 = "Footwear" Then
                                                    If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty Then
                                                        If Convert.ToDouble(CDec(Rea("SalePrice3"))) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                                            igstRate = My.Forms.DashboardForm.FootwearTaxRate
                                                        End If
                                                    Else
                                                        GoTo PdLine_10
                                                    End If
                                                End If
                                            End If
PdLine_10:
                                            ItemTaxRate = igstRate
                                            Dim PriceDivisor As Decimal
                                            If igstRate <> "" Then
                                                PriceDivisor = CDec(igstRate) / 100
                                                PriceDivisor = PriceDivisor + 1
                                                ' Example: SalePrice3 472 at rate 18 gives 472 /
                                                ' 1.18 = 400, shown as 400.00.
                                                PriceDivisor = CDec(Rea("SalePrice3")) / PriceDivisor
                                                SalePriceTextBox.Text = AppUtilities.FormatAmount(Format(PriceDivisor, "0.00"))
                                            Else
                                                SalePriceTextBox.Text = AppUtilities.FormatAmount(Rea("SalePrice3"))
                                            End If
                                        End If
                                    End If
                                Else
                                    If TypeComboBox.SelectedItem.ToString = "GST" Then
                                        ItemTaxRate = BillingData.GetProductTaxRatesByName(Rea("ProductName").ToString)(2)
                                    End If
                                End If
                            ' Out-of-range PriceCategory values fall back to SalePrice here too.
                            Case Else
                                If Not Rea("SalePrice") Is DBNull.Value Then
                                    If TypeComboBox.SelectedItem.ToString = "Non GST" Or TypeComboBox.SelectedItem.ToString = "Bill of Supply" Then
                                        SalePriceTextBox.Text = AppUtilities.FormatAmount(Rea("SalePrice"))
                                    Else
                                        If My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                                            SalePriceTextBox.Text = AppUtilities.FormatAmount(Rea("SalePrice"))
                                            ItemTaxRate = BillingData.GetProductTaxRatesByName(Rea("ProductName").ToString)(2)
                                        Else
                                            Dim igstRate As String = BillingData.GetProductTaxRatesByName(Rea("ProductName").ToString)(2)
                                            If ProductTypeName.ToString = "Product" Then
                                                If ProductCategory1 = "Apparel" Then
                                                    If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty Then
                                                        If Convert.ToDouble(CDec(Rea("SalePrice"))) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                                            igstRate = My.Forms.DashboardForm.ApparelTaxRate
                                                        Else
                                                            GoTo PdLine_11
                                                        End If
                                                    Else
                                                        GoTo PdLine_11
                                                    End If
                                                ElseIf ProductCategory1 = "Footwear" Then
                                                    If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty Then
                                                        If Convert.ToDouble(CDec(Rea("SalePrice"))) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                                            igstRate = My.Forms.DashboardForm.FootwearTaxRate
                                                        End If
                                                    Else
                                                        GoTo PdLine_11
                                                    End If
                                                End If
                                            End If
PdLine_11:
                                            ItemTaxRate = igstRate
                                            Dim PriceDivisor As Decimal
                                            If igstRate <> "" Then
                                                PriceDivisor = CDec(igstRate) / 100
                                                PriceDivisor = PriceDivisor + 1
                                                ' Example: SalePrice 1180 at rate 18 gives 1000.00.
                                                PriceDivisor = CDec(Rea("SalePrice")) / PriceDivisor
                                                SalePriceTextBox.Text = AppUtilities.FormatAmount(Format(PriceDivisor, "0.00"))
                                            Else
                                                SalePriceTextBox.Text = AppUtilities.FormatAmount(Rea("SalePrice"))
                                            End If
                                        End If
                                    End If
                                End If
                        End Select

                        ' Discount and description come from the same master row; nulls clear
                        ' their boxes.
                        If Not Rea("SaleDiscount") Is DBNull.Value Then
                            ProductDiscountTextBox.Text = AppUtilities.FormatAmount(Rea("SaleDiscount"))
                        Else
                            ProductDiscountTextBox.Text = ""
                        End If
                        If Not Rea("Description") Is DBNull.Value Then
                            ProductDescriptionTextBox.Text = Rea("Description").ToString
                        Else
                            ProductDescriptionTextBox.Text = ""
                        End If
                        ' A quantity typed before the scan is kept and multiplies the new price.
                        If Trim(QuantityTextBox.Text) = "" Then
                            QuantityTextBox.Text = "1"
                        End If


                        ' This is the same total as in the serial path. Example: quantity 3 at
                        ' price 500 with no discount gives 1500; a discount of 2.5 takes off
                        ' 37.50, leaving 1462.50.
                        Dim GcAmount As Decimal = 0.0

                        If Val(QuantityTextBox.Text) <= 0.0 Then
                            TotalPriceTextBox.Text = AppUtilities.FormatAmount(GcAmount)
                        Else
                            GcAmount = Val(QuantityTextBox.Text) * Val(SalePriceTextBox.Text)
                            Dim GcDiscount As Decimal = 0.0
                            If Val(ProductDiscountTextBox.Text) > 0.0 Then
                                GcDiscount = Convert.ToDouble(GcAmount) * Val(ProductDiscountTextBox.Text) / 100
                            End If
                            GcAmount -= GcDiscount
                            TotalPriceTextBox.Text = AppUtilities.FormatAmount(Math.Round(GcAmount, 2))
                            TotalPriceTextBox.Text = AppUtilities.FormatAmount(GcAmount)
                        End If
                        If My.Forms.DashboardForm.GstCessEnabled = True Then
                            If TypeComboBox.SelectedItem.ToString = "GST" Then
                                If Not Rea("CessRate") Is DBNull.Value Then
                                    CessComboBox.Text = Val(Rea("CessRate"))
                                End If
                            End If
                        End If
                        ' Only GST invoices get a tax value; with no recorded rate the box shows a
                        ' formatted zero.
                        If TypeComboBox.SelectedItem.ToString = "GST" Then
                            ItemTaxComboBox.Text = AppUtilities.FormatAmount(Val(ItemTaxRate))
                        End If
                        ' Focus moves to the unit box, as in the serial path.
                        UomComboBox.Focus()
                        ' Here the code box is cleared before the MRP is shown. No Exit Sub
                        ' follows, so the method leaves through the end of the Try.
                        CodeTextBox.Text = ""
                        If barcodeMRP <> String.Empty Then
                            If Val(barcodeMRP) = CInt(barcodeMRP) Then
                                MrpTextBox.Text = CInt(barcodeMRP)
                            Else
                                MrpTextBox.Text = barcodeMRP
                            End If
                        Else
                            MrpTextBox.Text = barcodeMRP
                        End If

                        PrevMinPrice = BarcodeMinSalePrice
                        ' Passes PRODUCT MASTER and an empty serial Id, even when a serial row was
                        ' read earlier in the search.
                        ShowStockInfo(Rea("Id").ToString, "PRODUCT MASTER", String.Empty, barcodeMRP, BarcodeMinSalePrice, Trim(UomComboBox.Text), "1")
                    End If
                End If
            Else
                ' No auto-saved barcode matched either, so the code stays in CodeTextBox and the
                ' other item fields are not filled. MrpTextBox and PrevMinPrice still take
                ' barcodeMRP and BarcodeMinSalePrice. These hold raw, unconverted serial or
                ' price-list values when a serial row was read but its product could not be
                ' loaded, and are empty otherwise.
                Rea.Close()
                sqlcon.Close()
                If barcodeMRP <> String.Empty Then
                    ' Example: MRP text 399.00 becomes 399, while 399.90 is kept. CInt on text
                    ' that is not a number throws, and the method leaves through the Finally
                    ' block.
                    If Val(barcodeMRP) = CInt(barcodeMRP) Then
                        MrpTextBox.Text = CInt(barcodeMRP)
                    Else
                        MrpTextBox.Text = barcodeMRP
                    End If
                Else
                    MrpTextBox.Text = barcodeMRP
                End If

                ' PrevMinPrice here holds the raw minimum, not converted to net, since no
                ' conversion ran on this path.
                PrevMinPrice = BarcodeMinSalePrice
                AddHandler ItemTextBox.TextChanged, AddressOf FilterProductList
                Exit Sub
            End If
            ' This point is also reached after a successful ProductMaster fill, and when the saved
            ' barcode's ProductId is null or its product is internal or inactive. In those two
            ' cases no item field is filled. The fill has already added the handler back, so it is
            ' removed first to leave it attached once.
            Finally
            ' Rea is still Nothing only if the failure came before the count reader was assigned.
            ' The guard stops that case from raising a second exception inside Finally.
            If Rea IsNot Nothing Then Rea.Close()
            sqlcon.Close()
            RemoveHandler ItemTextBox.TextChanged, AddressOf FilterProductList
            AddHandler ItemTextBox.TextChanged, AddressOf FilterProductList
            End Try
        End If
    End Sub

End Class
