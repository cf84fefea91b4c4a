' Loads the code typed or scanned into TxtCode as the current quotation line. It tries the code
' first as a stock serial number and then as a saved barcode. The serial path counts prefix
' matches and hands any ambiguous code to SelectItemForm. Otherwise it reads the serial's own
' prices, can fall back to the product price list, then fills the line from the ProductMaster row.
' The barcode path maps the code to a product id and fills the line from ProductMaster alone. Both
' paths share one SqlCe connection and one reader variable, convert tax-inclusive prices for tax
' types, compute the line total and end with ShowItemStockAndPrice.
Imports System.Data.SqlServerCe
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base

Partial Public Class QuotationForm
    Inherits Form

    ''' <summary>
    ''' Does nothing when TxtCode is blank or only whitespace. sqlceConn is opened below and closed
    ''' before each Exit Sub and at the end, so it must be closed on entry: DbConnection.Open throws
    ''' on a connection that is already open. Normal exits are: several serial matches (picker
    ''' shown), no row from the count query, serial line loaded, barcode not found, and the end of
    ''' the barcode path.
    ''' </summary>
    Private Sub SearchAndFillItem()
        'This can scan product barcode or Serial number
        If Trim(TxtCode.Text) <> "" Then
            ' FilterSuggestions is detached first so that writing a product name into ItemBox
            ' later does not start a suggestion search. Each early exit attaches it again before
            ' leaving.
            RemoveHandler ItemBox.TextChanged, AddressOf FilterSuggestions
            ' Both flags are raised before any lookup and nothing in this method lowers them, so
            ' they stay set even when neither a serial nor a barcode is found.
            isProductLoading = True
            IsItemselected = True
            ClearItemFields()

            ' A single connection serves the count, serial, product and barcode queries in turn,
            ' and one reader variable is reused for all of them. Each reader is closed before the
            ' next command executes.
            sqlceConn.Open()
            ' Counts the non-deleted stock serials whose number starts with the entered text,
            ' among PURCHASE and STOCK ADJUSTMENT CREDIT rows. Only the size of the count matters,
            ' to tell an ambiguous code from a single match.
            Dim query As String = "Select Count(ProductId) as Expr1 from StockSerials where SerialNo like @SearchWord and Deleted = 0 and (AccountType = 'PURCHASE' or AccountType = 'STOCK ADJUSTMENT CREDIT') and (Not AccountType = 'STOCK ADJUSTMENT DEBIT' OR Not AccountType = 'PURCHASE RETURN')"
            Dim countCommand As New SqlCeCommand(query, sqlceConn)
            ' The trailing % makes this a prefix match. Entering AB12 matches both AB12 and AB123,
            ' so a complete serial that is also the start of a longer serial counts as two and
            ' goes to the picker.
            countCommand.Parameters.AddWithValue("@SearchWord", Trim(TxtCode.Text) & "%")

            Dim reader As SqlCeDataReader = countCommand.ExecuteReader
            If reader.Read Then
                ' Only a count greater than one leaves this block early. Zero and one both fall
                ' through to the row query below. With zero it reads nothing, and the method moves
                ' on to the barcode lookup with the same text.
                If reader.Item("Expr1") Is DBNull.Value = False Then
                    ' The picker form takes over. SerialSearchText carries the entered text and
                    ' IsSerialSelection is raised for it. Show is modeless, so this method closes
                    ' its reader and connection, attaches the ItemBox handler again and returns at
                    ' once, leaving the line unfilled and TxtCode unchanged.
                    If CInt(reader.Item("Expr1").ToString) > 1 Then
                        'more than 1 serial of same barcode was scanned
                        SerialSearchText = Trim(TxtCode.Text)
                        IsSerialSelection = True
                        SelectItemForm.Show(Me)
                        reader.Close()
                        sqlceConn.Close()
                        AddHandler ItemBox.TextChanged, AddressOf FilterSuggestions
                        Exit Sub
                    End If
                End If
            Else
                ' Reached only when the count query yields no row at all. Nothing is loaded and
                ' TxtCode keeps its text.
                reader.Close()
                sqlceConn.Close()
                AddHandler ItemBox.TextChanged, AddressOf FilterSuggestions
                Exit Sub
            End If
            ' Closed here because the same reader variable is given the serial query next.
            reader.Close()

            ' String.Empty means "not found" for all of these. The later branches test for it
            ' rather than for DBNull. If the serial stage reads a row but then falls through to
            ' the barcode path, these values are still set when that path runs.
            Dim serialNo As String = String.Empty
            Dim serialId As String = String.Empty
            Dim salePrice As String = String.Empty
            Dim minSalePrice As String = String.Empty
            Dim mrp As String = String.Empty
            Dim taxRate As String = String.Empty

            ' Uses the same filter as the count query, so with exactly one match this reads that
            ' serial. Only the first row read is used.
            query = "Select Id, SerialNo, ProductId, SalePrice, MinSalePrice, MRP, SalePrice2, SalePrice3 from StockSerials where SerialNo like @SearchWord and Deleted = 0 and (AccountType = 'PURCHASE' or AccountType = 'STOCK ADJUSTMENT CREDIT') and (Not AccountType = 'STOCK ADJUSTMENT DEBIT' OR Not AccountType = 'PURCHASE RETURN')"
            Dim serialCommand As New SqlCeCommand(query, sqlceConn)
            serialCommand.Parameters.AddWithValue("@SearchWord", Trim(TxtCode.Text) & "%")

            reader = serialCommand.ExecuteReader
            If reader.Read Then
                ' Ids and numbers are read as text. A null column leaves its variable empty rather
                ' than failing.
                If reader.Item("Id") Is DBNull.Value = False Then
                    serialId = reader.Item("Id").ToString
                End If
                If reader.Item("SerialNo") Is DBNull.Value = False Then
                    serialNo = reader.Item("SerialNo").ToString
                End If

                'Assign regional sale price
                Select Case priceCat
                    ' priceCat picks the price column: 0 uses SalePrice, 1 uses SalePrice2, 2 uses
                    ' SalePrice3, and any other value falls back to SalePrice. A null in the
                    ' chosen column leaves salePrice empty, which triggers the price-list and
                    ' ProductMaster fallbacks further down.
                    Case 0
                        If reader.Item("SalePrice") Is DBNull.Value = False Then
                            salePrice = AppUtilities.FormatAmount(reader.Item("SalePrice"))
                        End If
                    Case 1
                        If reader.Item("SalePrice2") Is DBNull.Value = False Then
                            salePrice = AppUtilities.FormatAmount(reader.Item("SalePrice2"))
                        End If
                    Case 2
                        If reader.Item("SalePrice3") Is DBNull.Value = False Then
                            salePrice = AppUtilities.FormatAmount(reader.Item("SalePrice3"))
                        End If
                    Case Else
                        If reader.Item("SalePrice") Is DBNull.Value = False Then
                            salePrice = AppUtilities.FormatAmount(reader.Item("SalePrice"))
                        End If
                End Select

                ' Kept as raw text, not formatted here. It is converted later on the branch that
                ' uses the serial's price. It can also be replaced by the ProductMaster minimum
                ' when the serial gave no sale price.
                If reader.Item("MinSalePrice") Is DBNull.Value = False Then
                    minSalePrice = reader.Item("MinSalePrice").ToString
                End If

                ' The serial's MRP is shown right away. It can be overwritten by the price list
                ' and by ProductMaster before the final MRP write.
                If reader.Item("MRP") Is DBNull.Value = False Then
                    mrp = reader.Item("MRP").ToString

                    If mrp = String.Empty = False Then
                        ' Whole amounts lose their decimals. "150.00" gives Val 150 and CInt 150,
                        ' so the box shows 150. "150.50" gives Val 150.5 but CInt 150, because
                        ' CInt rounds, so the text is kept as read. Text that CInt cannot convert
                        ' raises an exception here; the same test is repeated at each MRP write
                        ' below.
                        If Val(mrp) = CInt(mrp) Then
                            MrpTextBox.Text = CInt(mrp)
                        Else
                            MrpTextBox.Text = mrp
                        End If
                    Else
                        MrpTextBox.Text = mrp
                    End If
                End If

                ' Price-list fallback. It is used only when the serial gave no price for the
                ' current priceCat and UseProductPriceList is on. The returned array is accepted
                ' only if element 2 is non-empty. Then element 0 replaces mrp and element 1
                ' replaces minSalePrice, each becoming empty when blank.
                If salePrice = String.Empty Then
                    If DashboardForm.UseProductPriceList = True Then
                        Dim prices As String() = BillingData.GetProductPrices(reader.Item("ProductId").ToString())
                        ' Element 2 is the price for priceCat 0 and any unlisted value, element 3
                        ' for priceCat 1 and element 4 for priceCat 2. This is the same mapping as
                        ' the serial's SalePrice, SalePrice2 and SalePrice3 columns. If element 2
                        ' is empty, none of the list is used and salePrice stays empty.
                        If prices(2) = String.Empty = False Then
                            If prices(0) = String.Empty = False Then
                                mrp = prices(0)
                            Else
                                mrp = String.Empty
                            End If
                            If prices(1) = String.Empty = False Then
                                minSalePrice = prices(1)
                            Else
                                minSalePrice = String.Empty
                            End If

                            'Assign regional sale price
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
                End If

                ' Writes the MRP box again after the price-list step. A price-list MRP, including
                ' an emptied one, replaces the serial's MRP shown earlier.
                If mrp = String.Empty = False Then
                    If Val(mrp) = CInt(mrp) Then
                        MrpTextBox.Text = CInt(mrp)
                    Else
                        MrpTextBox.Text = mrp
                    End If
                Else
                    MrpTextBox.Text = mrp
                End If

                ' The form field gets the serial-stage minimum now and is written again just
                ' before ShowItemStockAndPrice. It therefore holds a value even if the product row
                ' turns out to be missing.
                Me.minSalePrice = minSalePrice

                ' A serial row with a null product id skips the product load and falls through to
                ' the barcode lookup with the same entered text.
                If reader.Item("ProductId") Is DBNull.Value = False Then
                    ' Only products with Status = 1 and InternalProduct = 0 are returned. A serial
                    ' whose product fails this filter also ends up in the barcode lookup.
                    query = "Select Id, ProductName, SalePrice, UoM, SaleDiscount, Description, SerialTracking, MinSalePrice, MRP, SalePrice2, SalePrice3, CessRate, IGSTRate, SecondUnit from ProductMaster where InternalProduct = 0 and Status = 1 and Id = @ProductId"
                    Dim productCommand As New SqlCeCommand(query, sqlceConn)
                    ' The product id is taken from the serial reader before that reader is closed
                    ' on the next line. Closing first would make the value unreadable.
                    productCommand.Parameters.AddWithValue("@ProductId", reader.Item("ProductId"))
                    reader.Close()
                    reader = productCommand.ExecuteReader
                    If reader.Read Then

                        ' The handler was already detached at the top, so this remove has no
                        ' effect. The add then leaves FilterSuggestions attached exactly once. If
                        ' ProductName is null, the handler is not attached again on the serial
                        ' path.
                        If reader.Item("ProductName") Is DBNull.Value = False Then
                            RemoveHandler ItemBox.TextChanged, AddressOf FilterSuggestions
                            ItemBox.Text = reader.Item("ProductName").ToString
                            AddHandler ItemBox.TextChanged, AddressOf FilterSuggestions
                        End If

                        ' ProcessLineUpdate is detached while the unit combo is rebuilt, so
                        ' changing its items or text does not recalculate the line before the
                        ' prices are set. When Defaults.ShowLogo is True the DataSource is dropped
                        ' and the list is rebuilt from UoM and SecondUnit. Otherwise only the text
                        ' is set. Both branches reset secondUnitSelected, so the line starts on
                        ' the UoM value.
                        RemoveHandler UnitOfMeasureCombo.SelectedIndexChanged, AddressOf ProcessLineUpdate
                        If Defaults.ShowLogo = True Then
                            UnitOfMeasureCombo.DataSource = Nothing
                            UnitOfMeasureCombo.Items.Clear()
                            If reader.Item("UoM") Is DBNull.Value = False Then
                                UnitOfMeasureCombo.Items.Add(reader.Item("UoM").ToString)
                                UnitOfMeasureCombo.Text = reader.Item("UoM").ToString
                            End If

                            If reader.Item("SecondUnit") Is DBNull.Value = False Then
                                UnitOfMeasureCombo.Items.Add(reader.Item("SecondUnit").ToString)
                            End If
                            secondUnitSelected = False
                        Else
                            If reader.Item("UoM") Is DBNull.Value = False Then
                                UnitOfMeasureCombo.Text = reader.Item("UoM").ToString
                            End If
                            secondUnitSelected = False
                        End If
                        AddHandler UnitOfMeasureCombo.SelectedIndexChanged, AddressOf ProcessLineUpdate

                        ' productCategory comes from the product id and itemKind from the name now
                        ' in ItemBox. The Apparel and Footwear rate overrides below apply only
                        ' when itemKind is Product and the category matches exactly.
                        Dim productCategory As String = BillingData.GetProductType(reader.Item("Id").ToString)
                        Dim itemKind As String = BillingData.GetProductTypeByName(ItemBox.Text)

                        'INITIALIZE
                        If salePrice = String.Empty Then
                            'No sale price assigned in stock serial
                            'Regional pricing is empty
                            If reader.Item("MRP") Is DBNull.Value = False Then
                                ' With no price from the serial or the price list, the
                                ' ProductMaster MRP replaces the displayed one when it is present.
                                ' Otherwise mrp keeps its earlier value.
                                mrp = reader.Item("MRP").ToString
                                If mrp = String.Empty = False Then
                                    If Val(mrp) = CInt(mrp) Then
                                        MrpTextBox.Text = CInt(mrp)
                                    Else
                                        MrpTextBox.Text = mrp
                                    End If
                                Else
                                    MrpTextBox.Text = mrp
                                End If
                            End If

                            ' The minimum price is converted by the same rules as the sale price.
                            ' Non GST and Bill of Supply keep the stored value, and so does any
                            ' other type when SalePriceExcludesTax is on. Otherwise element 2 of
                            ' the product's tax rates is divided out.
                            Dim minRateText As String
                            Dim minDivisor As Decimal

                            ' A null MinSalePrice here leaves minSalePrice at the serial or
                            ' price-list text, unformatted.
                            If reader.Item("MinSalePrice") Is DBNull.Value = False Then
                                ' CmbType must have a selected item. SelectedItem.ToString is
                                ' called without a null check everywhere in this method.
                                If CmbType.SelectedItem.ToString = "Non GST" OrElse CmbType.SelectedItem.ToString = "Bill of Supply" Then
                                    minSalePrice = AppUtilities.FormatAmount(reader.Item("MinSalePrice"))
                                Else
                                    If DashboardForm.SalePriceExcludesTax = True Then
                                        minSalePrice = AppUtilities.FormatAmount(reader.Item("MinSalePrice"))
                                    Else
                                        minRateText = BillingData.GetProductTaxRatesByName(reader.Item("ProductName").ToString)(2)

                                        'PRICE WITHOUT TAX : Recalculate sale price if price without GST flag is checked

                                        If itemKind = "Product" Then
                                            ' The override is tested against the tax-inclusive
                                            ' minimum price itself, not the sale price, so the two
                                            ' can get different rates. With a limit of 1000, an
                                            ' Apparel product with MinSalePrice 900 and SalePrice
                                            ' 1200 has ApparelTaxRate divided out of the minimum
                                            ' but its own rate out of the sale price.
                                            If productCategory = "Apparel" Then
                                                If DashboardForm.ApparelPriceLimit = String.Empty = False Then
                                                    ' An empty limit turns the override off. Val reads a
                                                    ' limit text such as 1000 as a number, and text with
                                                    ' no leading digits reads as 0.
                                                    If Convert.ToDouble(CDec(reader.Item("MinSalePrice"))) <= Val(DashboardForm.ApparelPriceLimit) Then
                                                        minRateText = DashboardForm.ApparelTaxRate
                                                    End If
                                                End If
                                            ElseIf productCategory = "Footwear" Then
                                                If DashboardForm.FootwearPriceLimit = String.Empty = False Then
                                                    If Convert.ToDouble(CDec(reader.Item("MinSalePrice"))) <= Val(DashboardForm.FootwearPriceLimit) Then
                                                        minRateText = DashboardForm.FootwearTaxRate
                                                    End If
                                                End If
                                            End If
                                        End If

                                        ' Divides out the tax. Rate 18 gives 18 / 100 + 1 = 1.18,
                                        ' so a stored 118 becomes 118 / 1.18 = 100, formatted as
                                        ' 100.00 and then passed through FormatAmount. An empty
                                        ' rate leaves the stored amount unchanged. Rate text that
                                        ' CDec cannot read raises an exception.
                                        If minRateText = "" = False Then
                                            minDivisor = CDec(minRateText) / 100
                                            minDivisor = minDivisor + 1
                                            minDivisor = CDec(reader.Item("MinSalePrice")) / minDivisor
                                            minSalePrice = AppUtilities.FormatAmount(Format(minDivisor, "0.00"))
                                        Else
                                            minSalePrice = AppUtilities.FormatAmount(reader.Item("MinSalePrice"))
                                        End If
                                    End If

                                End If

                            End If

                            ' Chooses the sale price by priceCat, with the same column mapping as
                            ' the serial stage. Each case writes SalePriceBox directly instead of
                            ' salePrice. Whenever the type is neither Non GST nor Bill of Supply,
                            ' each case also sets taxRate, which later fills ItemTaxCombo when the
                            ' type is GST.
                            Select Case priceCat

                                Case 0

                                    ' For priceCat 0 a null SalePrice leaves both SalePriceBox and
                                    ' taxRate untouched.
                                    If reader.Item("SalePrice") Is DBNull.Value = False Then

                                        'NON GST ITEMS
                                        If CmbType.SelectedItem.ToString = "Non GST" OrElse CmbType.SelectedItem.ToString = "Bill of Supply" Then
                                            ' Non GST and Bill of Supply show the stored price as
                                            ' is and leave taxRate empty.
                                            SalePriceBox.Text = AppUtilities.FormatAmount(reader.Item("SalePrice"))

                                        Else

                                            Dim rateText As String
                                            Dim divisor As Decimal

                                            'GST ITEMS
                                            If DashboardForm.SalePriceExcludesTax = True Then

                                                ' A price stored without tax is shown unchanged. The
                                                ' product's rate is still fetched for the tax combo,
                                                ' but the Apparel and Footwear overrides are not
                                                ' applied on this branch.
                                                SalePriceBox.Text = AppUtilities.FormatAmount(reader.Item("SalePrice"))

                                                taxRate = BillingData.GetProductTaxRatesByName(reader.Item("ProductName").ToString)(2)

                                            Else

                                                rateText = BillingData.GetProductTaxRatesByName(reader.Item("ProductName").ToString)(2)

                                                'PRICE WITHOUT TAX : Calculate sale price by removing GST amount
                                                If itemKind = "Product" Then
                                                    If productCategory = "Apparel" Then
                                                        If DashboardForm.ApparelPriceLimit = String.Empty = False Then
                                                            If Convert.ToDouble(CDec(reader.Item("SalePrice"))) <= Val(DashboardForm.ApparelPriceLimit) Then
                                                                rateText = DashboardForm.ApparelTaxRate
                                                            End If
                                                        End If
                                                    ElseIf productCategory = "Footwear" Then
                                                        If DashboardForm.FootwearPriceLimit = String.Empty = False Then
                                                            If Convert.ToDouble(CDec(reader.Item("SalePrice"))) <= Val(DashboardForm.FootwearPriceLimit) Then
                                                                rateText = DashboardForm.FootwearTaxRate
                                                            End If
                                                        End If
                                                    End If
                                                End If

                                                ' taxRate takes the rate after any override, so the
                                                ' tax combo shows the same rate that was divided out
                                                ' of the price.
                                                taxRate = rateText

                                                ' With rate 12 and a stored 1120 the box shows 1120
                                                ' / 1.12 = 1000.00. With an empty rate it shows the
                                                ' stored price.
                                                If rateText = "" = False Then
                                                    divisor = CDec(rateText) / 100
                                                    divisor = divisor + 1
                                                    divisor = CDec(reader.Item("SalePrice")) / divisor
                                                    SalePriceBox.Text = AppUtilities.FormatAmount(Format(divisor, "0.00"))
                                                Else
                                                    SalePriceBox.Text = AppUtilities.FormatAmount(reader.Item("SalePrice"))
                                                End If

                                            End If

                                        End If

                                    End If

                                ' Same steps as case 0, driven by SalePrice2 for both the display
                                ' and the override comparison.
                                Case 1

                                    If reader.Item("SalePrice2") Is DBNull.Value = False Then

                                        'NON GST ITEMS
                                        If CmbType.SelectedItem.ToString = "Non GST" OrElse CmbType.SelectedItem.ToString = "Bill of Supply" Then
                                            SalePriceBox.Text = AppUtilities.FormatAmount(reader.Item("SalePrice2"))

                                        Else

                                            Dim rateText As String
                                            Dim divisor As Decimal

                                            'GST ITEMS
                                            If DashboardForm.SalePriceExcludesTax = True Then

                                                SalePriceBox.Text = AppUtilities.FormatAmount(reader.Item("SalePrice2"))

                                                taxRate = BillingData.GetProductTaxRatesByName(reader.Item("ProductName").ToString)(2)

                                            Else

                                                rateText = BillingData.GetProductTaxRatesByName(reader.Item("ProductName").ToString)(2)

                                                'PRICE WITHOUT TAX : Recalculate sale price by removing GST amount
                                                If itemKind = "Product" Then
                                                    If productCategory = "Apparel" Then
                                                        If DashboardForm.ApparelPriceLimit = String.Empty = False Then
                                                            If Convert.ToDouble(CDec(reader.Item("SalePrice2"))) <= Val(DashboardForm.ApparelPriceLimit) Then
                                                                rateText = DashboardForm.ApparelTaxRate
                                                            End If
                                                        End If
                                                    ElseIf productCategory = "Footwear" Then
                                                        If DashboardForm.FootwearPriceLimit = String.Empty = False Then
                                                            If Convert.ToDouble(CDec(reader.Item("SalePrice2"))) <= Val(DashboardForm.FootwearPriceLimit) Then
                                                                rateText = DashboardForm.FootwearTaxRate
                                                            End If
                                                        End If
                                                    End If
                                                End If

                                                taxRate = rateText

                                                If rateText = "" = False Then
                                                    divisor = CDec(rateText) / 100
                                                    divisor = divisor + 1
                                                    divisor = CDec(reader.Item("SalePrice2")) / divisor
                                                    SalePriceBox.Text = AppUtilities.FormatAmount(Format(divisor, "0.00"))
                                                Else
                                                    SalePriceBox.Text = AppUtilities.FormatAmount(reader.Item("SalePrice2"))
                                                End If

                                            End If

                                        End If

                                    Else
                                        ' When SalePrice2 is null the price box keeps its value,
                                        ' but for the GST type the product's rate is still fetched
                                        ' so the tax combo is filled. Case 2 does the same when
                                        ' SalePrice3 is null.
                                        If CmbType.SelectedItem.ToString = "GST" Then
                                            taxRate = BillingData.GetProductTaxRatesByName(reader.Item("ProductName").ToString)(2)
                                        End If
                                    End If

                                ' Same steps again, driven by SalePrice3.
                                Case 2

                                    If reader.Item("SalePrice3") Is DBNull.Value = False Then

                                        'NON GST ITEMS
                                        If CmbType.SelectedItem.ToString = "Non GST" OrElse CmbType.SelectedItem.ToString = "Bill of Supply" Then
                                            SalePriceBox.Text = AppUtilities.FormatAmount(reader.Item("SalePrice3"))

                                        Else

                                            Dim rateText As String
                                            Dim divisor As Decimal

                                            'GST ITEMS
                                            If DashboardForm.SalePriceExcludesTax = True Then

                                                SalePriceBox.Text = AppUtilities.FormatAmount(reader.Item("SalePrice3"))

                                                taxRate = BillingData.GetProductTaxRatesByName(reader.Item("ProductName").ToString)(2)

                                            Else

                                                rateText = BillingData.GetProductTaxRatesByName(reader.Item("ProductName").ToString)(2)

                                                'PRICE WITHOUT TAX : Recalculate sale price by removing GST amount
                                                If itemKind = "Product" Then
                                                    If productCategory = "Apparel" Then
                                                        If DashboardForm.ApparelPriceLimit = String.Empty = False Then
                                                            If Convert.ToDouble(CDec(reader.Item("SalePrice3"))) <= Val(DashboardForm.ApparelPriceLimit) Then
                                                                rateText = DashboardForm.ApparelTaxRate
                                                            End If
                                                        End If
                                                    ElseIf productCategory = "Footwear" Then
                                                        If DashboardForm.FootwearPriceLimit = String.Empty = False Then
                                                            If Convert.ToDouble(CDec(reader.Item("SalePrice3"))) <= Val(DashboardForm.FootwearPriceLimit) Then
                                                                rateText = DashboardForm.FootwearTaxRate
                                                            End If
                                                        End If
                                                    End If
                                                End If

                                                taxRate = rateText

                                                If rateText = "" = False Then
                                                    divisor = CDec(rateText) / 100
                                                    divisor = divisor + 1
                                                    divisor = CDec(reader.Item("SalePrice3")) / divisor
                                                    SalePriceBox.Text = AppUtilities.FormatAmount(Format(divisor, "0.00"))
                                                Else
                                                    SalePriceBox.Text = AppUtilities.FormatAmount(reader.Item("SalePrice3"))
                                                End If

                                            End If

                                        End If

                                    Else
                                        If CmbType.SelectedItem.ToString = "GST" Then
                                            taxRate = BillingData.GetProductTaxRatesByName(reader.Item("ProductName").ToString)(2)
                                        End If
                                    End If

                                ' Any priceCat other than 0, 1 or 2 repeats case 0 on SalePrice.
                                Case Else

                                    If reader.Item("SalePrice") Is DBNull.Value = False Then

                                        'NON GST ITEMS
                                        If CmbType.SelectedItem.ToString = "Non GST" OrElse CmbType.SelectedItem.ToString = "Bill of Supply" Then
                                            SalePriceBox.Text = AppUtilities.FormatAmount(reader.Item("SalePrice"))

                                        Else

                                            Dim rateText As String
                                            Dim divisor As Decimal

                                            'GST ITEMS
                                            If DashboardForm.SalePriceExcludesTax = True Then

                                                SalePriceBox.Text = AppUtilities.FormatAmount(reader.Item("SalePrice"))

                                                taxRate = BillingData.GetProductTaxRatesByName(reader.Item("ProductName").ToString)(2)

                                            Else

                                                rateText = BillingData.GetProductTaxRatesByName(reader.Item("ProductName").ToString)(2)

                                                'PRICE WITHOUT TAX : Recalculate sale price by removing GST amount
                                                If itemKind = "Product" Then
                                                    If productCategory = "Apparel" Then
                                                        If DashboardForm.ApparelPriceLimit = String.Empty = False Then
                                                            If Convert.ToDouble(CDec(reader.Item("SalePrice"))) <= Val(DashboardForm.ApparelPriceLimit) Then
                                                                rateText = DashboardForm.ApparelTaxRate
                                                            End If
                                                        End If
                                                    ElseIf productCategory = "Footwear" Then
                                                        If DashboardForm.FootwearPriceLimit = String.Empty = False Then
                                                            If Convert.ToDouble(CDec(reader.Item("SalePrice"))) <= Val(DashboardForm.FootwearPriceLimit) Then
                                                                rateText = DashboardForm.FootwearTaxRate
                                                            End If
                                                        End If
                                                    End If
                                                End If

                                                taxRate = rateText

                                                If rateText = "" = False Then
                                                    divisor = CDec(rateText) / 100
                                                    divisor = divisor + 1
                                                    divisor = CDec(reader.Item("SalePrice")) / divisor
                                                    SalePriceBox.Text = AppUtilities.FormatAmount(Format(divisor, "0.00"))
                                                Else
                                                    SalePriceBox.Text = AppUtilities.FormatAmount(reader.Item("SalePrice"))
                                                End If

                                            End If

                                        End If

                                    End If

                            End Select

                        Else

                            ' Here the sale price came from the serial or the price list. Its
                            ' minimum is converted with the same rules, but the Apparel and
                            ' Footwear test parses the minimum text with CDec, and an empty
                            ' minimum is left alone.
                            If minSalePrice = String.Empty = False Then
                                If CmbType.SelectedItem.ToString = "Non GST" OrElse CmbType.SelectedItem.ToString = "Bill of Supply" Then
                                    minSalePrice = AppUtilities.FormatAmount(minSalePrice)
                                Else
                                    If DashboardForm.SalePriceExcludesTax = True Then
                                        minSalePrice = AppUtilities.FormatAmount(minSalePrice)
                                    Else
                                        Dim minRate As String = BillingData.GetProductTaxRatesByName(reader.Item("ProductName").ToString)(2)

                                        'PRICE WITHOUT TAX : Recalculate sale price by removing GST amount
                                        If itemKind = "Product" Then
                                            If productCategory = "Apparel" Then
                                                If DashboardForm.ApparelPriceLimit = String.Empty = False Then
                                                    If Convert.ToDouble(CDec(minSalePrice)) <= Val(DashboardForm.ApparelPriceLimit) Then
                                                        minRate = DashboardForm.ApparelTaxRate
                                                    End If
                                                End If
                                            ElseIf productCategory = "Footwear" Then
                                                If DashboardForm.FootwearPriceLimit = String.Empty = False Then
                                                    If Convert.ToDouble(CDec(minSalePrice)) <= Val(DashboardForm.FootwearPriceLimit) Then
                                                        minRate = DashboardForm.FootwearTaxRate
                                                    End If
                                                End If
                                            End If
                                        End If

                                        If minRate = "" = False Then
                                            Dim minRateDivisor As Decimal = CDec(minRate) / 100
                                            minRateDivisor = minRateDivisor + 1
                                            minRateDivisor = CDec(minSalePrice) / minRateDivisor
                                            minSalePrice = AppUtilities.FormatAmount(Format(minRateDivisor, "0.00"))
                                        Else
                                            minSalePrice = AppUtilities.FormatAmount(minSalePrice)
                                        End If
                                    End If
                                End If
                            End If

                            ' Non GST and Bill of Supply show the price as found. ItemTaxCombo is
                            ' not touched for these types, because it is filled only when the type
                            ' text is exactly GST.
                            If CmbType.SelectedItem.ToString = "Non GST" OrElse CmbType.SelectedItem.ToString = "Bill of Supply" Then
                                SalePriceBox.Text = AppUtilities.FormatAmount(salePrice)
                            Else

                                ' The price already excludes tax, so it is only formatted, and
                                ' taxRate gets the product's rate without the category override.
                                If DashboardForm.SalePriceExcludesTax = True Then
                                    salePrice = AppUtilities.FormatAmount(salePrice)
                                    taxRate = BillingData.GetProductTaxRatesByName(reader.Item("ProductName").ToString)(2)
                                Else
                                    Dim saleRate As String = BillingData.GetProductTaxRatesByName(reader.Item("ProductName").ToString)(2)

                                    'PRICE WITHOUT TAX : Recalculate sale price by removing GST amount
                                    If itemKind = "Product" Then
                                        If productCategory = "Apparel" Then
                                            If DashboardForm.ApparelPriceLimit = String.Empty = False Then
                                                ' The override compares the price being converted,
                                                ' here the serial or price-list price as text parsed
                                                ' by CDec.
                                                If Convert.ToDouble(CDec(salePrice)) <= Val(DashboardForm.ApparelPriceLimit) Then
                                                    saleRate = DashboardForm.ApparelTaxRate
                                                End If
                                            End If
                                        ElseIf productCategory = "Footwear" Then
                                            If DashboardForm.FootwearPriceLimit = String.Empty = False Then
                                                If Convert.ToDouble(CDec(salePrice)) <= Val(DashboardForm.FootwearPriceLimit) Then
                                                    saleRate = DashboardForm.FootwearTaxRate
                                                End If
                                            End If
                                        End If
                                    End If

                                    taxRate = saleRate

                                    ' Same division as above. A price-list price of 590 with rate
                                    ' 18 becomes 590 / 1.18 = 500.00 before it is written to the
                                    ' box.
                                    If saleRate = "" = False Then
                                        Dim saleDivisor As Decimal = CDec(saleRate) / 100
                                        saleDivisor = saleDivisor + 1
                                        saleDivisor = CDec(salePrice) / saleDivisor
                                        salePrice = AppUtilities.FormatAmount(Format(saleDivisor, "0.00"))
                                    Else
                                        salePrice = AppUtilities.FormatAmount(salePrice)
                                    End If
                                End If

                                ' On this branch SalePriceBox is written only once, after the
                                ' conversion above.
                                SalePriceBox.Text = AppUtilities.FormatAmount(salePrice)
                            End If

                        End If

                        ' The product's sale discount replaces whatever the box held. A null
                        ' clears it, so an earlier item's discount does not carry over.
                        If reader.Item("SaleDiscount") Is DBNull.Value = False Then
                            TxtProdDisc.Text = AppUtilities.FormatAmount(reader.Item("SaleDiscount"))
                        Else
                            TxtProdDisc.Text = ""
                        End If

                        ' The description is replaced or cleared in the same way.
                        If reader.Item("Description") Is DBNull.Value = False Then
                            ProductDescriptionBox.Text = reader.Item("Description").ToString
                        Else
                            ProductDescriptionBox.Text = ""
                        End If

                        ' A blank quantity becomes 1. Any existing quantity text is kept and used
                        ' in the total.
                        If Trim(QuantityBox.Text) = "" Then
                            QuantityBox.Text = "1"
                        End If

                        Dim amount As Decimal
                        ' Total = quantity × price minus a percentage discount. Quantity 2, price
                        ' 100.00 and discount 10 give 200 - 20 = 180. Val reads non-numeric text
                        ' as 0, and a zero or negative quantity shows the default amount of 0.
                        If Val(QuantityBox.Text) <= 0 Then
                            TxtTotalPrice.Text = AppUtilities.FormatAmount(amount)
                        Else

                            'Amount
                            amount = Val(QuantityBox.Text) * Val(SalePriceBox.Text)

                            'Discount
                            Dim discount As Decimal = 0
                            ' Only a positive discount is applied. A blank, zero or negative
                            ' discount box leaves the amount as quantity × price.
                            If Val(TxtProdDisc.Text) > 0 Then
                                discount = (amount * Val(TxtProdDisc.Text)) / 100
                            End If
                            amount = amount - discount

                            TxtTotalPrice.Text = AppUtilities.FormatAmount(Decimal.Round(amount, 2))
                            TxtTotalPrice.Text = AppUtilities.FormatAmount(amount)
                        End If

                        ' Cess is filled only when GstCessEnabled is on and the type is GST. Val
                        ' turns the stored rate into a plain number, so a stored 12.00 shows as
                        ' 12. A null CessRate leaves the combo unchanged.
                        If DashboardForm.GstCessEnabled = True Then
                            If CmbType.SelectedItem.ToString = "GST" Then
                                If reader.Item("CessRate") Is DBNull.Value = False Then
                                    CessCombo.Text = Val(reader.Item("CessRate"))
                                End If
                            End If
                        End If

                        ' Val of an empty taxRate is 0, so for GST the combo shows FormatAmount of
                        ' 0 rather than staying blank.
                        If CmbType.SelectedItem.ToString = "GST" Then
                            ItemTaxCombo.Text = AppUtilities.FormatAmount(Val(taxRate))
                        End If

                        ' Focus is left on the unit combo once the line is filled.
                        UnitOfMeasureCombo.Focus()

                        'ASSIGN MRP and MINPRICE
                        If mrp = String.Empty = False Then
                            If Val(mrp) = CInt(mrp) Then
                                MrpTextBox.Text = CInt(mrp)
                            Else
                                MrpTextBox.Text = mrp
                            End If
                        Else
                            MrpTextBox.Text = mrp
                        End If

                        Me.minSalePrice = minSalePrice

                        ' The serial path passes the product id, the source tag STOCK SERIALS, the
                        ' serial's Id, the final MRP and minimum, the current unit text and a
                        ' quantity text of 1.
                        ShowItemStockAndPrice(reader.Item("Id").ToString, "STOCK SERIALS", serialId, mrp, minSalePrice, Trim(UnitOfMeasureCombo.Text), "1")

                        ' TxtCode is cleared so the next scan starts empty. Returning here skips
                        ' the barcode lookup entirely.
                        TxtCode.Text = ""
                        reader.Close()
                        sqlceConn.Close()
                        Exit Sub
                    End If
                End If
            End If

            ' Reached when the serial stage loaded no product: no serial matched, the serial had
            ' no product id, or its product was inactive or internal. The same text is then tried
            ' as a barcode.
            reader.Close()
            '-----------------------------------------------------------------------------------------------------------------------

            'SCANNED BARCODE IS NOT SERIAL NUMBER

            query = "Select TOP 1 ProductId from BarcodeAutoSaved where BarcodeId = @SearchWord ORDER BY ID DESC"
            ' Exact match on the trimmed code, with no wildcard. TOP 1 with ORDER BY ID DESC takes
            ' the row with the highest ID when the same barcode was saved more than once.
            Dim barcodeCommand As New SqlCeCommand(query, sqlceConn)
            barcodeCommand.Parameters.AddWithValue("@SearchWord", Trim(TxtCode.Text))

            reader = barcodeCommand.ExecuteReader
            If reader.Read Then
                If reader.Item("ProductId") Is DBNull.Value = False Then
                    ' Same product filter as the serial path, so a barcode mapped to an inactive
                    ' or internal product loads nothing and reaches the end of the method.
                    query = "Select Id, ProductName, SalePrice, UoM, SaleDiscount, Description, SerialTracking, MinSalePrice, MRP, SalePrice2, SalePrice3, CessRate, IGSTRate, SecondUnit from ProductMaster where InternalProduct = 0 and Status = 1 and Id = @ProductId"
                    Dim productCommand As New SqlCeCommand(query, sqlceConn)
                    productCommand.Parameters.AddWithValue("@ProductId", reader.Item("ProductId"))
                    reader.Close()
                    reader = productCommand.ExecuteReader
                    ' From here the barcode path fills the line from the product row alone. The
                    ' serial's price and the price list play no part in the sale price.
                    If reader.Read Then

                        ' Same name write as the serial path. FilterSuggestions is still detached,
                        ' so this pair leaves it attached once, and the final remove-and-add keeps
                        ' it that way.
                        If reader.Item("ProductName") Is DBNull.Value = False Then
                            RemoveHandler ItemBox.TextChanged, AddressOf FilterSuggestions
                            ItemBox.Text = reader.Item("ProductName").ToString
                            AddHandler ItemBox.TextChanged, AddressOf FilterSuggestions
                        End If

                        ' The unit combo is rebuilt exactly as on the serial path, with
                        ' ProcessLineUpdate detached while its items and text change.
                        RemoveHandler UnitOfMeasureCombo.SelectedIndexChanged, AddressOf ProcessLineUpdate
                        If Defaults.ShowLogo = True Then
                            UnitOfMeasureCombo.DataSource = Nothing
                            UnitOfMeasureCombo.Items.Clear()
                            If reader.Item("UoM") Is DBNull.Value = False Then
                                UnitOfMeasureCombo.Items.Add(reader.Item("UoM").ToString)
                                UnitOfMeasureCombo.Text = reader.Item("UoM").ToString
                            End If

                            If reader.Item("SecondUnit") Is DBNull.Value = False Then
                                UnitOfMeasureCombo.Items.Add(reader.Item("SecondUnit").ToString)
                            End If
                            secondUnitSelected = False
                        Else
                            If reader.Item("UoM") Is DBNull.Value = False Then
                                UnitOfMeasureCombo.Text = reader.Item("UoM").ToString
                            End If
                            secondUnitSelected = False
                        End If
                        AddHandler UnitOfMeasureCombo.SelectedIndexChanged, AddressOf ProcessLineUpdate

                        ' MRP is shown only when the column is not null. Otherwise mrp keeps
                        ' whatever the serial stage left, which is empty when no serial row was
                        ' read.
                        If reader.Item("MRP") Is DBNull.Value = False Then
                            mrp = reader.Item("MRP").ToString
                            If mrp = String.Empty = False Then
                                If Val(mrp) = CInt(mrp) Then
                                    MrpTextBox.Text = CInt(mrp)
                                Else
                                    MrpTextBox.Text = mrp
                                End If
                            Else
                                MrpTextBox.Text = mrp
                            End If
                        End If

                        ' Category and kind are looked up the same way as on the serial path and
                        ' gate the same Apparel and Footwear overrides.
                        Dim productCategory As String = BillingData.GetProductType(reader.Item("Id").ToString)
                        Dim itemKind As String = BillingData.GetProductTypeByName(ItemBox.Text)

                        ' A null MinSalePrice leaves minSalePrice at any value the serial stage
                        ' left.
                        If reader.Item("MinSalePrice") Is DBNull.Value = False Then
                            If CmbType.SelectedItem.ToString = "Non GST" OrElse CmbType.SelectedItem.ToString = "Bill of Supply" Then
                                minSalePrice = AppUtilities.FormatAmount(reader.Item("MinSalePrice"))
                            Else
                                If DashboardForm.SalePriceExcludesTax = True Then
                                    minSalePrice = AppUtilities.FormatAmount(reader.Item("MinSalePrice"))
                                Else
                                    Dim minRateText As String = BillingData.GetProductTaxRatesByName(reader.Item("ProductName").ToString)(2)

                                    'PRICE WITHOUT TAX : Recalculate sale price if price without GST flag is checked

                                    If itemKind = "Product" Then
                                        If productCategory = "Apparel" Then
                                            If DashboardForm.ApparelPriceLimit = String.Empty = False Then
                                                If Convert.ToDouble(CDec(reader.Item("MinSalePrice"))) <= Val(DashboardForm.ApparelPriceLimit) Then
                                                    minRateText = DashboardForm.ApparelTaxRate
                                                End If
                                            End If
                                        ElseIf productCategory = "Footwear" Then
                                            If DashboardForm.FootwearPriceLimit = String.Empty = False Then
                                                If Convert.ToDouble(CDec(reader.Item("MinSalePrice"))) <= Val(DashboardForm.FootwearPriceLimit) Then
                                                    minRateText = DashboardForm.FootwearTaxRate
                                                End If
                                            End If
                                        End If
                                    End If

                                    If minRateText = "" = False Then
                                        Dim minDivisor As Decimal = CDec(minRateText) / 100
                                        minDivisor = minDivisor + 1
                                        minDivisor = CDec(reader.Item("MinSalePrice")) / minDivisor
                                        minSalePrice = AppUtilities.FormatAmount(Format(minDivisor, "0.00"))
                                    Else
                                        minSalePrice = AppUtilities.FormatAmount(reader.Item("MinSalePrice"))
                                    End If
                                End If
                            End If
                        End If

                        ' The sale price always comes from the column priceCat selects, using the
                        ' same rules as the serial path's ProductMaster branch. A null column
                        ' leaves SalePriceBox unchanged.
                        Select Case priceCat
                            Case 0
                                If reader.Item("SalePrice") Is DBNull.Value = False Then

                                    If CmbType.SelectedItem.ToString = "Non GST" OrElse CmbType.SelectedItem.ToString = "Bill of Supply" Then
                                        SalePriceBox.Text = AppUtilities.FormatAmount(reader.Item("SalePrice"))
                                    Else

                                        ' A price stored without tax is shown as stored, and only
                                        ' the product's own rate goes to taxRate.
                                        If DashboardForm.SalePriceExcludesTax = True Then
                                            SalePriceBox.Text = AppUtilities.FormatAmount(reader.Item("SalePrice"))
                                            taxRate = BillingData.GetProductTaxRatesByName(reader.Item("ProductName").ToString)(2)
                                        Else
                                            Dim rateText As String = BillingData.GetProductTaxRatesByName(reader.Item("ProductName").ToString)(2)

                                            'PRICE WITHOUT TAX : Recalculate sale price if price without GST flag is checked

                                            If itemKind = "Product" Then
                                                If productCategory = "Apparel" Then
                                                    If DashboardForm.ApparelPriceLimit = String.Empty = False Then
                                                        If Convert.ToDouble(CDec(reader.Item("SalePrice"))) <= Val(DashboardForm.ApparelPriceLimit) Then
                                                            rateText = DashboardForm.ApparelTaxRate
                                                        End If
                                                    End If
                                                ElseIf productCategory = "Footwear" Then
                                                    If DashboardForm.FootwearPriceLimit = String.Empty = False Then
                                                        If Convert.ToDouble(CDec(reader.Item("SalePrice"))) <= Val(DashboardForm.FootwearPriceLimit) Then
                                                            rateText = DashboardForm.FootwearTaxRate
                                                        End If
                                                    End If
                                                End If
                                            End If

                                            ' The rate after any override is kept for the tax
                                            ' combo and divided out of the price, so rate 5 turns
                                            ' a stored 105 into 100.00.
                                            taxRate = rateText
                                            If rateText = "" = False Then
                                                Dim divisor As Decimal = CDec(rateText) / 100
                                                divisor = divisor + 1
                                                divisor = CDec(reader.Item("SalePrice")) / divisor
                                                SalePriceBox.Text = AppUtilities.FormatAmount(Format(divisor, "0.00"))
                                            Else
                                                SalePriceBox.Text = AppUtilities.FormatAmount(reader.Item("SalePrice"))
                                            End If
                                        End If

                                    End If

                                End If
                            ' Same steps on SalePrice2.
                            Case 1
                                If reader.Item("SalePrice2") Is DBNull.Value = False Then
                                    If CmbType.SelectedItem.ToString = "Non GST" OrElse CmbType.SelectedItem.ToString = "Bill of Supply" Then
                                        SalePriceBox.Text = AppUtilities.FormatAmount(reader.Item("SalePrice2"))
                                    Else
                                        If DashboardForm.SalePriceExcludesTax = True Then
                                            SalePriceBox.Text = AppUtilities.FormatAmount(reader.Item("SalePrice2"))
                                            taxRate = BillingData.GetProductTaxRatesByName(reader.Item("ProductName").ToString)(2)
                                        Else
                                            Dim rateText As String = BillingData.GetProductTaxRatesByName(reader.Item("ProductName").ToString)(2)

                                            'PRICE WITHOUT TAX : Recalculate sale price if price without GST flag is checked

                                            If itemKind = "Product" Then
                                                If productCategory = "Apparel" Then
                                                    If DashboardForm.ApparelPriceLimit = String.Empty = False Then
                                                        If Convert.ToDouble(CDec(reader.Item("SalePrice2"))) <= Val(DashboardForm.ApparelPriceLimit) Then
                                                            rateText = DashboardForm.ApparelTaxRate
                                                        End If
                                                    End If
                                                ElseIf productCategory = "Footwear" Then
                                                    If DashboardForm.FootwearPriceLimit = String.Empty = False Then
                                                        If Convert.ToDouble(CDec(reader.Item("SalePrice2"))) <= Val(DashboardForm.FootwearPriceLimit) Then
                                                            rateText = DashboardForm.FootwearTaxRate
                                                        End If
                                                    End If
                                                End If
                                            End If

                                            taxRate = rateText
                                            If rateText = "" = False Then
                                                Dim divisor As Decimal = CDec(rateText) / 100
                                                divisor = divisor + 1
                                                divisor = CDec(reader.Item("SalePrice2")) / divisor
                                                SalePriceBox.Text = AppUtilities.FormatAmount(Format(divisor, "0.00"))
                                            Else
                                                SalePriceBox.Text = AppUtilities.FormatAmount(reader.Item("SalePrice2"))
                                            End If
                                        End If

                                    End If
                                Else
                                    ' As on the serial path, a null SalePrice2 still fetches the
                                    ' rate for the GST type so the tax combo is filled.
                                    If CmbType.SelectedItem.ToString = "GST" Then
                                        taxRate = BillingData.GetProductTaxRatesByName(reader.Item("ProductName").ToString)(2)
                                    End If
                                End If
                            ' Same steps on SalePrice3.
                            Case 2
                                If reader.Item("SalePrice3") Is DBNull.Value = False Then
                                    If CmbType.SelectedItem.ToString = "Non GST" OrElse CmbType.SelectedItem.ToString = "Bill of Supply" Then
                                        SalePriceBox.Text = AppUtilities.FormatAmount(reader.Item("SalePrice3"))
                                    Else
                                        If DashboardForm.SalePriceExcludesTax = True Then
                                            SalePriceBox.Text = AppUtilities.FormatAmount(reader.Item("SalePrice3"))
                                            taxRate = BillingData.GetProductTaxRatesByName(reader.Item("ProductName").ToString)(2)
                                        Else
                                            Dim rateText As String = BillingData.GetProductTaxRatesByName(reader.Item("ProductName").ToString)(2)

                                            'PRICE WITHOUT TAX : Recalculate sale price if price without GST flag is checked

                                            If itemKind = "Product" Then
                                                If productCategory = "Apparel" Then
                                                    If DashboardForm.ApparelPriceLimit = String.Empty = False Then
                                                        If Convert.ToDouble(CDec(reader.Item("SalePrice3"))) <= Val(DashboardForm.ApparelPriceLimit) Then
                                                            rateText = DashboardForm.ApparelTaxRate
                                                        End If
                                                    End If
                                                ElseIf productCategory = "Footwear" Then
                                                    If DashboardForm.FootwearPriceLimit = String.Empty = False Then
                                                        If Convert.ToDouble(CDec(reader.Item("SalePrice3"))) <= Val(DashboardForm.FootwearPriceLimit) Then
                                                            rateText = DashboardForm.FootwearTaxRate
                                                        End If
                                                    End If
                                                End If
                                            End If

                                            taxRate = rateText
                                            If rateText = "" = False Then
                                                Dim divisor As Decimal = CDec(rateText) / 100
                                                divisor = divisor + 1
                                                divisor = CDec(reader.Item("SalePrice3")) / divisor
                                                SalePriceBox.Text = AppUtilities.FormatAmount(Format(divisor, "0.00"))
                                            Else
                                                SalePriceBox.Text = AppUtilities.FormatAmount(reader.Item("SalePrice3"))
                                            End If
                                        End If

                                    End If
                                Else
                                    If CmbType.SelectedItem.ToString = "GST" Then
                                        taxRate = BillingData.GetProductTaxRatesByName(reader.Item("ProductName").ToString)(2)
                                    End If
                                End If
                            ' Any other priceCat value uses SalePrice, as in case 0.
                            Case Else
                                If reader.Item("SalePrice") Is DBNull.Value = False Then

                                    If CmbType.SelectedItem.ToString = "Non GST" OrElse CmbType.SelectedItem.ToString = "Bill of Supply" Then
                                        SalePriceBox.Text = AppUtilities.FormatAmount(reader.Item("SalePrice"))
                                    Else
                                        If DashboardForm.SalePriceExcludesTax = True Then
                                            SalePriceBox.Text = AppUtilities.FormatAmount(reader.Item("SalePrice"))
                                            taxRate = BillingData.GetProductTaxRatesByName(reader.Item("ProductName").ToString)(2)
                                        Else
                                            Dim rateText As String = BillingData.GetProductTaxRatesByName(reader.Item("ProductName").ToString)(2)

                                            'PRICE WITHOUT TAX : Recalculate sale price if price without GST flag is checked

                                            If itemKind = "Product" Then
                                                If productCategory = "Apparel" Then
                                                    If DashboardForm.ApparelPriceLimit = String.Empty = False Then
                                                        If Convert.ToDouble(CDec(reader.Item("SalePrice"))) <= Val(DashboardForm.ApparelPriceLimit) Then
                                                            rateText = DashboardForm.ApparelTaxRate
                                                        End If
                                                    End If
                                                ElseIf productCategory = "Footwear" Then
                                                    If DashboardForm.FootwearPriceLimit = String.Empty = False Then
                                                        If Convert.ToDouble(CDec(reader.Item("SalePrice"))) <= Val(DashboardForm.FootwearPriceLimit) Then
                                                            rateText = DashboardForm.FootwearTaxRate
                                                        End If
                                                    End If
                                                End If
                                            End If

                                            taxRate = rateText
                                            If rateText = "" = False Then
                                                Dim divisor As Decimal = CDec(rateText) / 100
                                                divisor = divisor + 1
                                                divisor = CDec(reader.Item("SalePrice")) / divisor
                                                SalePriceBox.Text = AppUtilities.FormatAmount(Format(divisor, "0.00"))
                                            Else
                                                SalePriceBox.Text = AppUtilities.FormatAmount(reader.Item("SalePrice"))
                                            End If
                                        End If

                                    End If

                                End If
                        End Select

                        ' Discount, description, quantity and total follow the same rules as on
                        ' the serial path.
                        If reader.Item("SaleDiscount") Is DBNull.Value = False Then
                            TxtProdDisc.Text = AppUtilities.FormatAmount(reader.Item("SaleDiscount"))
                        Else
                            TxtProdDisc.Text = ""
                        End If

                        If reader.Item("Description") Is DBNull.Value = False Then
                            ProductDescriptionBox.Text = reader.Item("Description").ToString
                        Else
                            ProductDescriptionBox.Text = ""
                        End If

                        If Trim(QuantityBox.Text) = "" Then
                            QuantityBox.Text = "1"
                        End If

                        Dim amount As Decimal
                        ' Quantity 3, price 50.00 and discount 0 give a total of 150. A quantity
                        ' text of 0 shows the default amount of 0.
                        If Val(QuantityBox.Text) <= 0 Then
                            TxtTotalPrice.Text = AppUtilities.FormatAmount(amount)
                        Else

                            'Amount
                            amount = Val(QuantityBox.Text) * Val(SalePriceBox.Text)

                            'Discount
                            Dim discount As Decimal = 0
                            If Val(TxtProdDisc.Text) > 0 Then
                                discount = (amount * Val(TxtProdDisc.Text)) / 100
                            End If
                            amount = amount - discount

                            TxtTotalPrice.Text = AppUtilities.FormatAmount(Decimal.Round(amount, 2))
                            TxtTotalPrice.Text = AppUtilities.FormatAmount(amount)
                        End If

                        ' Cess and tax combo are filled under the same conditions as on the serial
                        ' path.
                        If DashboardForm.GstCessEnabled = True Then
                            If CmbType.SelectedItem.ToString = "GST" Then
                                If reader.Item("CessRate") Is DBNull.Value = False Then
                                    CessCombo.Text = Val(reader.Item("CessRate"))
                                End If
                            End If
                        End If

                        If CmbType.SelectedItem.ToString = "GST" Then
                            ItemTaxCombo.Text = AppUtilities.FormatAmount(Val(taxRate))
                        End If

                        UnitOfMeasureCombo.Focus()

                        ' The barcode path clears TxtCode on success. It does not return here but
                        ' goes on to the shared close at the end.
                        TxtCode.Text = ""
                        MrpTextBox.Text = mrp
                        Me.minSalePrice = minSalePrice

                        ' The barcode path passes the source tag PRODUCT MASTER and an empty
                        ' serial id, together with the final MRP, the minimum, the unit text and a
                        ' quantity text of 1.
                        ShowItemStockAndPrice(reader.Item("Id").ToString, "PRODUCT MASTER", String.Empty, mrp, minSalePrice, Trim(UnitOfMeasureCombo.Text), "1")

                    End If
                End If

            Else
                'Not found in barcode auto saved
                reader.Close()
                ' No saved barcode: the reader and connection are closed and the handler is
                ' attached again. TxtCode keeps its text, since only the success paths clear it.
                sqlceConn.Close()
                AddHandler ItemBox.TextChanged, AddressOf FilterSuggestions
                Exit Sub
            End If
            ' Reached when the barcode's product was loaded, and when the barcode row had no
            ' product id or no product row was returned. A loaded name attached the handler
            ' already, so it is removed first and stays attached once.
            reader.Close()
            sqlceConn.Close()
            RemoveHandler ItemBox.TextChanged, AddressOf FilterSuggestions
            AddHandler ItemBox.TextChanged, AddressOf FilterSuggestions
        End If
    End Sub

End Class
