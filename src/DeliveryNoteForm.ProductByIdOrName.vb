' Fills the delivery-note item-entry controls from one active ProductMaster row, looked up by Id
' or by name, and keeps the line total current as quantity, price or discount change. Each loader
' opens the shared `_connection`, reads the first matching row and picks a sale price by
' `_priceLevel`. It may then replace the prices from the product price list and turn tax-inclusive
' prices into tax-exclusive ones for GST documents. It then writes the controls and calls
' ShowProductStockInfo, closing the reader and connection in Finally. The three TextChanged
' handlers share one formula, quantity × price less a percentage discount, and they also fire when
' a loader writes QtyTextBox, SalePriceTextBox or ProductDiscountTextBox.
Imports System.Data.SqlServerCe

Partial Public Class DeliveryNoteForm
    Inherits Form

    ''' <summary>
    ''' Looks up a product by Id, limited to rows with Deleted = 0 and Status = 1. A hit fills unit,
    ''' prices, tax, cess, discount, description, quantity and total. A miss clears those controls.
    ''' Requires TypeComboBox to have a selected item, because its text is read with
    ''' SelectedItem.ToString.
    ''' </summary>
    Private Sub LoadProductById(productId As String)
        ' Every working value starts as String.Empty, and the later checks compare against
        ' String.Empty to mean "no value" rather than testing for Nothing.
        Dim mrp, minPrice, salePrice, taxRate, defaultUnit As String
        mrp = String.Empty
        minPrice = String.Empty
        salePrice = String.Empty
        taxRate = String.Empty
        defaultUnit = String.Empty
        ' The connection is a shared field; it is opened here and closed in the Finally block
        ' below, so it is closed again on every exit path through the Try.
        _connection.Open()
        Dim query As String = "Select ProductName, UoM, SalePrice, SaleDiscount, Description, MinSalePrice, MRP, SalePrice2, SalePrice3, CessRate, IgstRate, SecondUnit, DefSalesUnit from ProductMaster where Id = @Id and Deleted = 0 and Status = 1"
        Dim command As New SqlCeCommand(query, _connection)

        command.Parameters.AddWithValue("Id", productId)
        Dim reader As SqlCeDataReader = Nothing
        Try
        reader = command.ExecuteReader()

        ' Only the first row the reader returns is used.
        If reader.Read() Then
            ' The handler is detached so that rebuilding Items or setting Text does not run
            ' OnUnitChanged halfway through a load; it is reattached after the unit is set, on
            ' both the hit and miss paths.
            RemoveHandler UnitComboBox.SelectedIndexChanged, AddressOf OnUnitChanged
            ' With Defaults.ShowLogo the combo is rebuilt from this product's own units, UoM first
            ' and then SecondUnit. DataSource is cleared first because WinForms does not allow
            ' Items to be changed while the combo is data-bound.
            If Defaults.ShowLogo Then
                UnitComboBox.DataSource = Nothing
                UnitComboBox.Items.Clear()
                If reader.Item("UoM") IsNot System.DBNull.Value Then
                    UnitComboBox.Items.Add(reader.Item("UoM").ToString)
                    UnitComboBox.Text = reader.Item("UoM").ToString
                End If
                If reader.Item("SecondUnit") IsNot System.DBNull.Value Then
                    UnitComboBox.Items.Add(reader.Item("SecondUnit").ToString)
                End If
                ' The default sales unit is only remembered here. It is applied after the Try
                ' block, once the reader is closed and the unit handler is attached again, so that
                ' step can reach OnUnitChanged.
                If reader.Item("DefSalesUnit") IsNot System.DBNull.Value Then
                    defaultUnit = reader.Item("DefSalesUnit").ToString
                End If
                ' `_isBaseSaved` is reset on every path through the load, including the not-found
                ' branch.
                _isBaseSaved = False
            Else
                If reader.Item("UoM") IsNot System.DBNull.Value Then
                    UnitComboBox.Text = reader.Item("UoM").ToString
                Else
                    UnitComboBox.Text = ""
                End If
                _isBaseSaved = False
            End If
            AddHandler UnitComboBox.SelectedIndexChanged, AddressOf OnUnitChanged

            If reader.Item("MRP") IsNot System.DBNull.Value Then
                mrp = reader.Item("MRP").ToString
            End If
            If reader.Item("MinSalePrice") IsNot System.DBNull.Value Then
                minPrice = reader.Item("MinSalePrice").ToString
            End If

            ' Level 0 reads SalePrice, 1 reads SalePrice2, 2 reads SalePrice3, and any other level
            ' falls back to SalePrice. A NULL column leaves salePrice empty, which later skips the
            ' price box entirely.
            Select Case _priceLevel
                Case 0
                    If reader.Item("SalePrice") IsNot System.DBNull.Value Then
                        salePrice = AppUtilities.FormatAmount(reader.Item("SalePrice"))
                    End If
                Case 1
                    If reader.Item("SalePrice2") IsNot System.DBNull.Value Then
                        salePrice = AppUtilities.FormatAmount(reader.Item("SalePrice2"))
                    End If
                Case 2
                    If reader.Item("SalePrice3") IsNot System.DBNull.Value Then
                        salePrice = AppUtilities.FormatAmount(reader.Item("SalePrice3"))
                    End If
                Case Else
                    If reader.Item("SalePrice") IsNot System.DBNull.Value Then
                        salePrice = AppUtilities.FormatAmount(reader.Item("SalePrice"))
                    End If
            End Select
            ' The price list overrides the master only when its level-0 price, element 2, is
            ' filled. When it does, it replaces MRP and minimum price as a whole, so an empty list
            ' entry blanks a value the master had. Elements 3 and 4 feed levels 1 and 2, and an
            ' empty one there leaves salePrice empty.
            If My.Forms.DashboardForm.UseProductPriceList Then
                Dim prices As String() = BillingData.GetProductPrices(productId)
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
            ' The product type comes from the Id and the department from the name. Both are only
            ' used for the Apparel and Footwear rate switch below, and only when the department
            ' equals "Product".
            Dim productType As String = BillingData.GetProductType(productId)
            Dim department As String = BillingData.GetProductTypeByName(reader.Item("ProductName").ToString)
            ' Sets the sale price box. Non GST and Bill of Supply show the price unchanged. When
            ' SalePriceExcludesTax is on, the price is shown unchanged and only the rate is
            ' fetched. Otherwise the stored price is taken as tax-inclusive and the tax is backed
            ' out.
            If salePrice <> String.Empty Then
                If TypeComboBox.SelectedItem.ToString = "Non GST" OrElse TypeComboBox.SelectedItem.ToString = "Bill of Supply" Then
                    SalePriceTextBox.Text = AppUtilities.FormatAmount(Val(salePrice))
                Else
                    If My.Forms.DashboardForm.SalePriceExcludesTax Then
                        SalePriceTextBox.Text = AppUtilities.FormatAmount(Val(salePrice))
                        taxRate = BillingData.GetProductTaxRatesByName(reader.Item("ProductName").ToString)(2)
                    Else
                        ' The normal GST rate is element 2 of the rate array. For Apparel or
                        ' Footwear it is swapped for the dashboard's category rate when the
                        ' tax-inclusive price is at or below that category's limit. For example,
                        ' with an Apparel limit of 1000 and an Apparel rate of 5, a price of 840
                        ' uses 5.
                        Dim gstRate As String = BillingData.GetProductTaxRatesByName(reader.Item("ProductName").ToString)(2)
                        If department = "Product" Then
                            Select Case productType
                                Case "Apparel"
                                    If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty Then
                                        If CDec(Val(salePrice)) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                            gstRate = My.Forms.DashboardForm.ApparelTaxRate
                                        End If
                                    End If
                                Case "Footwear"
                                    If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty Then
                                        If CDec(Val(salePrice)) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                            gstRate = My.Forms.DashboardForm.FootwearTaxRate
                                        End If
                                    End If
                            End Select
                        End If
                        taxRate = gstRate
                        If gstRate <> "" Then
                            ' Divides by 1 + rate/100. For example, 1180 at 18 gives 1180 / 1.18 =
                            ' 1000.00, and 840 at 5 gives 800.00. Format "0.00" rounds to two
                            ' places before FormatAmount.
                            Dim amount As Decimal = CDec(gstRate) / 100
                            amount = amount + 1
                            amount = CDec(Val(salePrice)) / amount
                            SalePriceTextBox.Text = AppUtilities.FormatAmount(CType(Format(amount, "0.00"), Decimal))
                        Else
                            SalePriceTextBox.Text = AppUtilities.FormatAmount(Val(salePrice))
                        End If
                    End If
                End If
            Else
                ' With no sale price, the price box keeps whatever it held before. A GST document
                ' still fetches the rate so the tax combo can be filled below.
                If TypeComboBox.SelectedItem.ToString = "GST" Then
                    taxRate = BillingData.GetProductTaxRatesByName(reader.Item("ProductName").ToString)(2)
                End If
            End If
            ' The minimum price goes through the same conversion, but the Apparel and Footwear
            ' limit is tested against the minimum price itself. So a sale price of 1200 and a
            ' minimum of 900 can end up with different rates under a limit of 1000. The result is
            ' not shown in a box; it goes to `_barcodeText` and ShowProductStockInfo.
            If minPrice <> String.Empty Then
                If TypeComboBox.SelectedItem.ToString = "Non GST" OrElse TypeComboBox.SelectedItem.ToString = "Bill of Supply" Then
                    minPrice = AppUtilities.FormatAmount(Val(minPrice))
                Else
                    If My.Forms.DashboardForm.SalePriceExcludesTax Then
                        minPrice = AppUtilities.FormatAmount(Val(minPrice))
                    Else
                        Dim gstRate As String = BillingData.GetProductTaxRatesByName(reader.Item("ProductName").ToString)(2)
                        If department = "Product" Then
                            Select Case productType
                                Case "Apparel"
                                    If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty Then
                                        If CDec(Val(minPrice)) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                            gstRate = My.Forms.DashboardForm.ApparelTaxRate
                                        End If
                                    End If
                                Case "Footwear"
                                    If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty Then
                                        If CDec(Val(minPrice)) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                            gstRate = My.Forms.DashboardForm.FootwearTaxRate
                                        End If
                                    End If
                            End Select
                        End If
                        If gstRate <> "" Then
                            Dim amount As Decimal = CDec(gstRate) / 100
                            amount = amount + 1
                            amount = CDec(Val(minPrice)) / amount
                            minPrice = AppUtilities.FormatAmount(CType(Format(amount, "0.00"), Decimal))
                        Else
                            minPrice = AppUtilities.FormatAmount(Val(minPrice))
                        End If
                    End If
                End If
            End If

            ' SaleDiscount is used as a percentage by the total calculations, which divide it by
            ' 100. Writing this box fires RecalculateAndClampDiscount.
            If reader.Item("SaleDiscount") IsNot System.DBNull.Value Then
                ProductDiscountTextBox.Text = AppUtilities.FormatAmount(reader.Item("SaleDiscount"))
            Else
                ProductDiscountTextBox.Text = ""
            End If

            If reader.Item("Description") IsNot System.DBNull.Value Then
                ProductDescriptionTextBox.Text = reader.Item("Description").ToString
            Else
                ProductDescriptionTextBox.Text = ""
            End If

            ' A blank quantity becomes 1. Writing it fires RecalculateTotal, which recomputes the
            ' same total independently.
            If Trim(QtyTextBox.Text) = "" Then
                QtyTextBox.Text = "1"
            End If
            ' total = qty × price − qty × price × discount / 100. For example, qty 2, price
            ' 1000.00 and discount 10 give 2000 − 200 = 1800. A quantity that Val reads as zero or
            ' less gives a total of 0.
            Dim lineTotal As Decimal = 0
            If Val(QtyTextBox.Text) <= 0 Then
                TotalPriceTextBox.Text = AppUtilities.FormatAmount(lineTotal)
            Else
                lineTotal = Val(QtyTextBox.Text) * Val(SalePriceTextBox.Text)
                Dim disc As Decimal = 0
                If Val((ProductDiscountTextBox.Text)) > 0 Then
                    disc = lineTotal * Val(ProductDiscountTextBox.Text) / 100
                End If
                lineTotal = lineTotal - disc
                TotalPriceTextBox.Text = AppUtilities.FormatAmount(Math.Round(lineTotal, 2))
                TotalPriceTextBox.Text = AppUtilities.FormatAmount(lineTotal)
            End If
            ' Cess is filled only when the dashboard enables it and the document is GST. Otherwise
            ' CessComboBox keeps its previous text.
            If My.Forms.DashboardForm.GstCessEnabled Then
                If TypeComboBox.SelectedItem.ToString = "GST" Then
                    If reader.Item("CessRate") IsNot System.DBNull.Value Then
                        CessComboBox.Text = Val(reader.Item("CessRate"))
                    End If
                End If
            End If

            ' Val of an empty taxRate is 0, so a GST document with no rate found shows 0 in the
            ' formatted form.
            If TypeComboBox.SelectedItem.ToString = "GST" Then
                ItemTaxComboBox.Text = AppUtilities.FormatAmount(Val(taxRate))
            End If

            ' A whole-number MRP is shown without decimals: "250.00" gives Val 250, equal to CInt
            ' 250, so 250 is shown. "99.50" gives Val 99.5 against CInt 100, so it is shown as
            ' stored.
            If mrp <> String.Empty Then
                If Val(mrp) = CInt(mrp) Then
                    MrpTextBox2.Text = CInt(mrp)
                Else
                    MrpTextBox2.Text = mrp
                End If
            Else
                MrpTextBox2.Text = mrp
            End If
            _barcodeText = minPrice
            ' Passes the converted MRP and minimum price, the trimmed unit text and the fixed
            ' source "PRODUCT MASTER" on to the stock display.
            ShowProductStockInfo(productId, "PRODUCT MASTER", String.Empty, mrp, minPrice, Trim(UnitComboBox.Text), "1")
        Else
            ' Not found: the entry controls are cleared and the price info label is hidden. The
            ' total is not written directly; clearing QtyTextBox and SalePriceTextBox fires the
            ' TextChanged handlers, which set it to 0 because Val("") is 0.
            ItemTaxComboBox.Text = ""
            RemoveHandler UnitComboBox.SelectedIndexChanged, AddressOf OnUnitChanged
            UnitComboBox.Text = ""
            _isBaseSaved = False
            AddHandler UnitComboBox.SelectedIndexChanged, AddressOf OnUnitChanged
            MrpTextBox2.Text = ""
            QtyTextBox.Text = ""
            SalePriceTextBox.Text = ""
            ProductDiscountTextBox.Text = ""
            ProductDescriptionTextBox.Text = ""
            CessComboBox.Text = ""
            PriceInfoLabel.Visible = False
        End If
        Finally
            ' Runs on success and on any exception from the reader or the form code above, so the
            ' shared connection is never left open by this method.
            If reader IsNot Nothing Then reader.Close()
            _connection.Close()
        End Try
        ' Applied after the connection is closed. It takes effect only when ShowLogo is on and
        ' DefSalesUnit was not NULL, so otherwise the unit stays at UoM.
        If Defaults.ShowLogo And defaultUnit <> String.Empty Then
            UnitComboBox.Text = defaultUnit
        End If
    End Sub
    ''' <summary>
    ''' Only clears `_isUpdating`. Its EventHandler signature lets it be attached to any standard
    ''' event.
    ''' </summary>
    Private Sub ResetUpdatingFlag(sender As Object, e As EventArgs)
        _isUpdating = False
    End Sub
    ''' <summary>
    ''' Same steps as LoadProductById, keyed by ProductName. The Id read from the row drives the
    ''' price list, product type and stock info, while the name parameter drives the tax-rate and
    ''' department lookups. If several active rows share a name, only the first one read is used.
    ''' </summary>
    Private Sub LoadProductByName(productName As String)
        Dim mrp, minPrice, salePrice, taxRate, defaultUnit As String
        mrp = String.Empty
        minPrice = String.Empty
        salePrice = String.Empty
        taxRate = String.Empty
        defaultUnit = String.Empty

        _connection.Open()
        ' Selects Id instead of ProductName, since the name is already known and the Id is needed
        ' for the lookups keyed by Id.
        Dim query As String = "Select Id, UoM, SalePrice, SaleDiscount, Description, MinSalePrice, MRP, SalePrice2, SalePrice3, CessRate, IgstRate, SecondUnit, DefSalesUnit from ProductMaster where ProductName = @ProductName and Deleted = 0 and Status = 1"
        Dim command As New SqlCeCommand(query, _connection)

        command.Parameters.AddWithValue("ProductName", productName)
        Dim reader As SqlCeDataReader = Nothing
        Try
        reader = command.ExecuteReader()

        If reader.Read() Then
            RemoveHandler UnitComboBox.SelectedIndexChanged, AddressOf OnUnitChanged
            If Defaults.ShowLogo Then
                UnitComboBox.DataSource = Nothing
                UnitComboBox.Items.Clear()
                If reader.Item("UoM") IsNot System.DBNull.Value Then
                    UnitComboBox.Items.Add(reader.Item("UoM").ToString)
                    UnitComboBox.Text = reader.Item("UoM").ToString
                End If
                If reader.Item("SecondUnit") IsNot System.DBNull.Value Then
                    UnitComboBox.Items.Add(reader.Item("SecondUnit").ToString)
                End If
                If reader.Item("DefSalesUnit") IsNot System.DBNull.Value Then
                    defaultUnit = reader.Item("DefSalesUnit").ToString
                End If
                _isBaseSaved = False
            Else
                If reader.Item("UoM") IsNot System.DBNull.Value Then
                    UnitComboBox.Text = reader.Item("UoM").ToString
                Else
                    UnitComboBox.Text = ""
                End If
                _isBaseSaved = False
            End If
            AddHandler UnitComboBox.SelectedIndexChanged, AddressOf OnUnitChanged

            If reader.Item("MRP") IsNot System.DBNull.Value Then
                mrp = reader.Item("MRP").ToString
            End If
            If reader.Item("MinSalePrice") IsNot System.DBNull.Value Then
                minPrice = reader.Item("MinSalePrice").ToString
            End If

            Select Case _priceLevel
                Case 0
                    If reader.Item("SalePrice") IsNot System.DBNull.Value Then
                        salePrice = AppUtilities.FormatAmount(reader.Item("SalePrice"))
                    End If
                Case 1
                    If reader.Item("SalePrice2") IsNot System.DBNull.Value Then
                        salePrice = AppUtilities.FormatAmount(reader.Item("SalePrice2"))
                    End If
                Case 2
                    If reader.Item("SalePrice3") IsNot System.DBNull.Value Then
                        salePrice = AppUtilities.FormatAmount(reader.Item("SalePrice3"))
                    End If
                Case Else
                    If reader.Item("SalePrice") IsNot System.DBNull.Value Then
                        salePrice = AppUtilities.FormatAmount(reader.Item("SalePrice"))
                    End If
            End Select
            If My.Forms.DashboardForm.UseProductPriceList Then
                ' The price-list lookup uses the Id of the row just read, so it matches the
                ' product the name resolved to.
                Dim prices As String() = BillingData.GetProductPrices(reader.Item("Id").ToString)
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
            ' The type is looked up by the row's Id, and the department by the name passed in.
            Dim productType As String = BillingData.GetProductType(reader.Item("Id").ToString)
            Dim department As String = BillingData.GetProductTypeByName(productName)
            If salePrice <> String.Empty Then
                If TypeComboBox.SelectedItem.ToString = "Non GST" OrElse TypeComboBox.SelectedItem.ToString = "Bill of Supply" Then
                    SalePriceTextBox.Text = AppUtilities.FormatAmount(Val(salePrice))
                Else
                    If My.Forms.DashboardForm.SalePriceExcludesTax Then
                        SalePriceTextBox.Text = AppUtilities.FormatAmount(Val(salePrice))
                        taxRate = BillingData.GetProductTaxRatesByName(productName)(2)
                    Else
                        Dim gstRate As String = BillingData.GetProductTaxRatesByName(productName)(2)
                        If department = "Product" Then
                            Select Case productType
                                Case "Apparel"
                                    If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty Then
                                        If CDec(Val(salePrice)) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                            gstRate = My.Forms.DashboardForm.ApparelTaxRate
                                        End If
                                    End If
                                Case "Footwear"
                                    If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty Then
                                        If CDec(Val(salePrice)) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                            gstRate = My.Forms.DashboardForm.FootwearTaxRate
                                        End If
                                    End If
                            End Select
                        End If
                        taxRate = gstRate
                        If gstRate <> "" Then
                            Dim amount As Decimal = CDec(gstRate) / 100
                            amount = amount + 1
                            amount = CDec(Val(salePrice)) / amount
                            SalePriceTextBox.Text = AppUtilities.FormatAmount(CType(Format(amount, "0.00"), Decimal))
                        Else
                            SalePriceTextBox.Text = AppUtilities.FormatAmount(Val(salePrice))
                        End If
                    End If
                End If
            Else
                If TypeComboBox.SelectedItem.ToString = "GST" Then
                    taxRate = BillingData.GetProductTaxRatesByName(productName)(2)
                End If
            End If

            If minPrice <> String.Empty Then
                If TypeComboBox.SelectedItem.ToString = "Non GST" OrElse TypeComboBox.SelectedItem.ToString = "Bill of Supply" Then
                    minPrice = AppUtilities.FormatAmount(Val(minPrice))
                Else
                    If My.Forms.DashboardForm.SalePriceExcludesTax Then
                        minPrice = AppUtilities.FormatAmount(Val(minPrice))
                    Else
                        Dim gstRate As String = BillingData.GetProductTaxRatesByName(productName)(2)
                        If department = "Product" Then
                            Select Case productType
                                Case "Apparel"
                                    If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty Then
                                        If CDec(Val(minPrice)) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                            gstRate = My.Forms.DashboardForm.ApparelTaxRate
                                        End If
                                    End If
                                Case "Footwear"
                                    If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty Then
                                        If CDec(Val(minPrice)) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                            gstRate = My.Forms.DashboardForm.FootwearTaxRate
                                        End If
                                    End If
                            End Select
                        End If
                        If gstRate <> "" Then
                            Dim amount As Decimal = CDec(gstRate) / 100
                            amount = amount + 1
                            amount = CDec(Val(minPrice)) / amount
                            minPrice = AppUtilities.FormatAmount(CType(Format(amount, "0.00"), Decimal))
                        Else
                            minPrice = AppUtilities.FormatAmount(Val(minPrice))
                        End If
                    End If
                End If
            End If

            If reader.Item("SaleDiscount") IsNot System.DBNull.Value Then
                ProductDiscountTextBox.Text = AppUtilities.FormatAmount(reader.Item("SaleDiscount"))
            Else
                ProductDiscountTextBox.Text = ""
            End If

            If reader.Item("Description") IsNot System.DBNull.Value Then
                ProductDescriptionTextBox.Text = reader.Item("Description").ToString
            Else
                ProductDescriptionTextBox.Text = ""
            End If

            If Trim(QtyTextBox.Text) = "" Then
                QtyTextBox.Text = "1"
            End If
            Dim lineTotal As Decimal = 0
            If Val(QtyTextBox.Text) <= 0 Then
                TotalPriceTextBox.Text = AppUtilities.FormatAmount(lineTotal)
            Else
                lineTotal = Val(QtyTextBox.Text) * Val(SalePriceTextBox.Text)
                Dim disc As Decimal = 0
                If Val((ProductDiscountTextBox.Text)) > 0 Then
                    disc = lineTotal * Val(ProductDiscountTextBox.Text) / 100
                End If
                lineTotal = lineTotal - disc
                TotalPriceTextBox.Text = AppUtilities.FormatAmount(Math.Round(lineTotal, 2))
                TotalPriceTextBox.Text = AppUtilities.FormatAmount(lineTotal)
            End If
            If My.Forms.DashboardForm.GstCessEnabled Then
                If TypeComboBox.SelectedItem.ToString = "GST" Then
                    If reader.Item("CessRate") IsNot System.DBNull.Value Then
                        CessComboBox.Text = Val(reader.Item("CessRate"))
                    End If
                End If
            End If

            If TypeComboBox.SelectedItem.ToString = "GST" Then
                ItemTaxComboBox.Text = AppUtilities.FormatAmount(Val(taxRate))
            End If

            If mrp <> String.Empty Then
                If Val(mrp) = CInt(mrp) Then
                    MrpTextBox2.Text = CInt(mrp)
                Else
                    MrpTextBox2.Text = mrp
                End If
            Else
                MrpTextBox2.Text = mrp
            End If
            _barcodeText = minPrice
            ' The stock display receives the row's Id, so both loaders call it with an Id.
            ShowProductStockInfo(reader.Item("Id").ToString, "PRODUCT MASTER", String.Empty, mrp, minPrice, Trim(UnitComboBox.Text), "1")
        Else
            ItemTaxComboBox.Text = ""
            RemoveHandler UnitComboBox.SelectedIndexChanged, AddressOf OnUnitChanged
            UnitComboBox.Text = ""
            _isBaseSaved = False
            AddHandler UnitComboBox.SelectedIndexChanged, AddressOf OnUnitChanged
            MrpTextBox2.Text = ""
            QtyTextBox.Text = ""
            SalePriceTextBox.Text = ""
            ProductDiscountTextBox.Text = ""
            ProductDescriptionTextBox.Text = ""
            CessComboBox.Text = ""
            PriceInfoLabel.Visible = False
        End If
        Finally
            If reader IsNot Nothing Then reader.Close()
            _connection.Close()
        End Try
        If Defaults.ShowLogo And defaultUnit <> String.Empty Then
            UnitComboBox.Text = defaultUnit
        End If
    End Sub
    ''' <summary>
    ''' Recomputes the total when the quantity changes. Val reads only the leading number, so "3
    ''' pcs" counts as 3 and non-numeric text as 0. A quantity of zero or less shows 0 and skips the
    ''' discount.
    ''' </summary>
    Private Sub RecalculateTotal(sender As Object, e As EventArgs) Handles QtyTextBox.TextChanged
        Dim lineTotal As Decimal = 0
        If Val(QtyTextBox.Text) <= 0 Then
            TotalPriceTextBox.Text = AppUtilities.FormatAmount(Math.Round(lineTotal, 2))
            Exit Sub
        End If
        ' For example, qty 3, price 150 and discount 5: 450 − 22.5 = 427.50 after rounding to two
        ' places.
        lineTotal = (Val(QtyTextBox.Text)) * (Val(SalePriceTextBox.Text))
        Dim disc As Decimal = 0
        If Val((ProductDiscountTextBox.Text)) > 0 Then
            disc = lineTotal * Val(ProductDiscountTextBox.Text) / 100
        End If
        lineTotal = lineTotal - disc
        TotalPriceTextBox.Text = AppUtilities.FormatAmount(Math.Round(lineTotal, 2))
    End Sub
    ''' <summary>
    ''' Uses the same formula as RecalculateTotal, so the total comes out the same whether the price
    ''' or the quantity was edited last.
    ''' </summary>
    Private Sub RecalculateTotalOnChange(sender As Object, e As EventArgs) Handles SalePriceTextBox.TextChanged
        Dim lineTotal As Decimal = 0
        If Val(QtyTextBox.Text) <= 0 Then
            TotalPriceTextBox.Text = AppUtilities.FormatAmount(Math.Round(lineTotal, 2))
            Exit Sub
        End If
        lineTotal = (Val(QtyTextBox.Text)) * (Val(SalePriceTextBox.Text))
        Dim disc As Decimal = 0
        If Val((ProductDiscountTextBox.Text)) > 0 Then
            disc = lineTotal * Val(ProductDiscountTextBox.Text) / 100
        End If
        lineTotal = lineTotal - disc
        TotalPriceTextBox.Text = AppUtilities.FormatAmount(Math.Round(lineTotal, 2))
    End Sub
    ''' <summary>
    ''' Recomputes the total for a discount change, then caps the discount at 100.
    ''' </summary>
    Private Sub RecalculateAndClampDiscount(sender As Object, e As EventArgs) Handles ProductDiscountTextBox.TextChanged
        Dim lineTotal As Decimal = 0
        If Val(QtyTextBox.Text) <= 0 Then
            TotalPriceTextBox.Text = AppUtilities.FormatAmount(Math.Round(lineTotal, 2))
        Else
            lineTotal = (Val(QtyTextBox.Text)) * (Val(SalePriceTextBox.Text))
            Dim disc As Decimal = 0
            If Val((ProductDiscountTextBox.Text)) > 0 Then
                disc = lineTotal * Val(ProductDiscountTextBox.Text) / 100
            End If
            lineTotal = lineTotal - disc
            TotalPriceTextBox.Text = AppUtilities.FormatAmount(Math.Round(lineTotal, 2))
        End If

        ' A discount above 100 is first used as typed, so qty 1, price 100 and discount 150
        ' briefly give −50. Writing "100" raises TextChanged again, which re-enters this handler
        ' and sets the total to 0 without capping a second time.
        If Val(ProductDiscountTextBox.Text) > 100 Then
            ProductDiscountTextBox.Text = "100"
            ' Setting Text moves the caret to the start of the box, so it is put back at the end
            ' for continued typing.
            ProductDiscountTextBox.Select(ProductDiscountTextBox.Text.Length, 0)
        End If
    End Sub
End Class
