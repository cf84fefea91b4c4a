' Fills the invoice item-entry controls from a ProductMaster row found either by product name or
' by Id, and keeps the line total and discount fields consistent as the user edits them. Each
' loader opens the shared _connection, reads one active, non-deleted row and works out unit list,
' MRP, minimum price, sale price and tax rate, then closes the connection in Finally. Prices
' stored tax-inclusive are turned into tax-exclusive values unless the invoice type or
' SalePriceExcludesTax says otherwise. The two TextChanged handlers then recompute the total: one
' from quantity and discount percentage, the other from a typed discount amount.
Imports System.Data.SqlServerCe
Imports Microsoft.Reporting.WinForms
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices

Partial Public Class InvoiceForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Looks up the product whose ProductName equals ProdId and loads it into the entry controls.
    ''' If no active row matches, every entry field is cleared and the price info panel hidden.
    ''' _connection must be closed on entry, because it is opened here and closed in Finally.
    ''' </summary>
    Private Sub LoadProductByName(ProdId As String)
        Dim Mrp As String = String.Empty
        Dim minPrice As String = String.Empty
        Dim SalePrice As String = String.Empty
        Dim defSalesUnit As String = String.Empty
        ' The shared connection is opened before the Try, so a failure in Open skips the Finally
        ' that closes it.
        _connection.Open()
        Dim drdr As SqlCeDataReader = Nothing
        Try
        Dim cmdJrp As String = "Select Id, UoM, SalePrice, SaleDiscount, Description, MinSalePrice, MRP, SalePrice2, SalePrice3, CessRate, IgstRate, SecondUnit, DefSalesUnit from ProductMaster where ProductName = @ProductName" _
      & " and Deleted = 0 and Status = 1"
        Dim cmd As New SqlCeCommand(cmdJrp, _connection)
        cmd.Parameters.AddWithValue("ProductName", ProdId)
        drdr = cmd.ExecuteReader()
        If drdr.Read Then
            ' Detaching ProcessItemLookup while the unit box is rebuilt keeps the lookup from
            ' running on these changes while the reader still holds the connection. It is
            ' reattached once the units are set.
            RemoveHandler UomComboBox.SelectedIndexChanged, AddressOf ProcessItemLookup
            ' When Defaults.ShowLogo is True the unit list is rebuilt from UoM and SecondUnit, and
            ' DefSalesUnit is remembered for after the connection closes. Otherwise only the text
            ' is set. Both paths reset _firstUnitPricesSaved.
            If Defaults.ShowLogo = True Then
                UomComboBox.DataSource = Nothing
                UomComboBox.Items.Clear()
                If Not drdr.Item("UoM") Is DBNull.Value Then
                    UomComboBox.Items.Add(drdr.Item("UoM").ToString)
                    UomComboBox.Text = (drdr.Item("UoM").ToString)
                End If
                If Not drdr.Item("SecondUnit") Is DBNull.Value Then
                    UomComboBox.Items.Add(drdr.Item("SecondUnit").ToString)
                End If
                If Not drdr.Item("DefSalesUnit") Is DBNull.Value Then
                    defSalesUnit = drdr.Item("DefSalesUnit").ToString
                End If
                _firstUnitPricesSaved = False
            Else
                If Not drdr.Item("UoM") Is DBNull.Value Then
                    UomComboBox.Text = (drdr.Item("UoM").ToString)
                Else
                    UomComboBox.Text = ""
                End If
                _firstUnitPricesSaved = False
            End If
            AddHandler UomComboBox.SelectedIndexChanged, AddressOf ProcessItemLookup
            If Not drdr.Item("MRP") Is DBNull.Value Then
                Mrp = drdr.Item("MRP").ToString
            End If
            If Not drdr.Item("MinSalePrice") Is DBNull.Value Then
                minPrice = drdr.Item("MinSalePrice").ToString
            End If
            ' _priceCategory picks the price column: 0 gives SalePrice, 1 gives SalePrice2, 2
            ' gives SalePrice3, and any other value falls back to SalePrice. A null column leaves
            ' SalePrice empty, which later clears the sale price box.
            Select Case _priceCategory
                Case 0
                    If Not drdr.Item("SalePrice") Is DBNull.Value Then
                        SalePrice = AppUtilities.FormatAmount(CDec(drdr.Item("SalePrice")))
                    End If
                Case 1
                    If Not drdr.Item("SalePrice2") Is DBNull.Value Then
                        SalePrice = AppUtilities.FormatAmount(CDec(drdr.Item("SalePrice2")))
                    End If
                Case 2
                    If Not drdr.Item("SalePrice3") Is DBNull.Value Then
                        SalePrice = AppUtilities.FormatAmount(CDec(drdr.Item("SalePrice3")))
                    End If
                Case Else
                    If Not drdr.Item("SalePrice") Is DBNull.Value Then
                        SalePrice = AppUtilities.FormatAmount(CDec(drdr.Item("SalePrice")))
                    End If
            End Select
            ' With the product price list enabled, GetProductPrices overrides the row values, but
            ' only when element 2 is non-empty. Element 0 replaces MRP and element 1 the minimum
            ' price; elements 2, 3 and 4 map to price categories 0, 1 and 2. Empty entries for 0
            ' or 1 blank those values rather than keeping the row's.
            If My.Forms.DashboardForm.UseProductPriceList = True Then
                Dim Prs As String() = BillingData.GetProductPrices(drdr.Item("Id").ToString)
                If Prs(2) <> String.Empty Then
                    If Prs(0) <> String.Empty Then
                        Mrp = Prs(0)
                    Else
                        Mrp = String.Empty
                    End If

                    If Prs(1) <> String.Empty Then
                        minPrice = Prs(1)
                    Else
                        minPrice = String.Empty
                    End If
                    Select Case _priceCategory
                        Case 0
                            SalePrice = Prs(2)
                        Case 1
                            SalePrice = Prs(3)
                        Case 2
                            SalePrice = Prs(4)
                        Case Else
                            SalePrice = Prs(2)
                    End Select

                End If
            End If
            ' The value returned by GetProductType is matched against "Apparel" and "Footwear"
            ' below, and only when ProdType is "Product", to decide whether a price-limited tax
            ' rate replaces the product's own rate.
            Dim HSNCode As String = BillingData.GetProductType(drdr.Item("Id").ToString)
            Dim ProdType As String = BillingData.GetProductTypeByName(ProdId)
            Dim GstRate As String = String.Empty

            ' Three cases set the sale price. "Non GST" and "Bill of Supply" take the price as is
            ' with no rate. SalePriceExcludesTax takes it as is but keeps element 2 of the product
            ' tax rates for ItemTaxBox. Otherwise the stored price is treated as tax-inclusive and
            ' divided down.
            If SalePrice <> String.Empty Then
                If TypeComboBox.SelectedItem.ToString() = "Non GST" OrElse TypeComboBox.SelectedItem.ToString() = "Bill of Supply" Then
                    SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(Val(SalePrice)))
                ElseIf My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                    SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(Val(SalePrice)))
                    GstRate = BillingData.GetProductTaxRatesByName(ProdId)(2)
                Else
                    ' For Apparel or Footwear products the tax-inclusive price is compared with
                    ' the configured limit. For example, with a limit of 1000 a price of 999
                    ' switches to ApparelTaxRate, while 1001 keeps the product rate. An empty
                    ' limit leaves the product rate in place.
                    Dim gstRateInDecimal As String = BillingData.GetProductTaxRatesByName(ProdId)(2)
                    If ProdType = "Product" Then
                        Select Case HSNCode
                            Case "Apparel"
                                If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty Then
                                    If CDec(Val(SalePrice)) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                        gstRateInDecimal = My.Forms.DashboardForm.ApparelTaxRate
                                    End If
                                End If
                            Case "Footwear"
                                If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty Then
                                    If CDec(Val(SalePrice)) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                        gstRateInDecimal = My.Forms.DashboardForm.FootwearTaxRate
                                    End If
                                End If
                        End Select
                    End If
                    GstRate = gstRateInDecimal
                    ' Removes tax from an inclusive price as price / (1 + rate/100), rounded to
                    ' two places. For example, 118 at rate 18 gives 118 / 1.18 = 100.00. An empty
                    ' rate leaves the price unchanged.
                    If gstRateInDecimal <> "" Then
                        Dim taxDivisor As Decimal = CDec(gstRateInDecimal) / 100
                        taxDivisor = taxDivisor + 1
                        taxDivisor = CDec(Val(SalePrice)) / taxDivisor
                        SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(Format(taxDivisor, "0.00")))
                    Else
                        SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(Val(SalePrice)))
                    End If
                End If
            Else
                ' No sale price found: the box is blanked, and under "GST" the product's rate is
                ' still fetched so ItemTaxBox shows it.
                SalePriceTextBox.Text = ""
                If TypeComboBox.SelectedItem.ToString = "GST" Then
                    GstRate = BillingData.GetProductTaxRatesByName(ProdId)(2)
                End If
            End If
            ' The minimum price follows the same invoice-type and tax-removal rules as the sale
            ' price. Its Apparel/Footwear limit check compares the minimum price itself, so it can
            ' end up with a different rate than the sale price. GstRate is not updated here.
            If minPrice <> String.Empty Then
                If TypeComboBox.SelectedItem.ToString() = "Non GST" OrElse TypeComboBox.SelectedItem.ToString() = "Bill of Supply" Then
                    minPrice = AppUtilities.FormatAmount(CDec(Val(minPrice)))
                ElseIf My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                    minPrice = AppUtilities.FormatAmount(CDec(Val(minPrice)))
                Else
                    Dim gstRateInDecimal As String = BillingData.GetProductTaxRatesByName(ProdId)(2)
                    If ProdType = "Product" Then
                        Select Case HSNCode
                            Case "Apparel"
                                If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty Then
                                    If CDec(Val(minPrice)) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                        gstRateInDecimal = My.Forms.DashboardForm.ApparelTaxRate
                                    End If
                                End If
                            Case "Footwear"
                                If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty Then
                                    If CDec(Val(minPrice)) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                        gstRateInDecimal = My.Forms.DashboardForm.FootwearTaxRate
                                    End If
                                End If
                        End Select
                    End If
                    If gstRateInDecimal <> "" Then
                        Dim taxDivisor As Decimal = CDec(gstRateInDecimal) / 100
                        taxDivisor = taxDivisor + 1
                        taxDivisor = CDec(Val(minPrice)) / taxDivisor
                        minPrice = AppUtilities.FormatAmount(CDec(Format(taxDivisor, "0.00")))
                    Else
                        minPrice = AppUtilities.FormatAmount(CDec(Val(minPrice)))
                    End If
                End If
            End If
            If Not drdr.Item("SaleDiscount") Is DBNull.Value Then
                ProductDiscountBox.Text = (AppUtilities.FormatAmount(CDec(drdr.Item("SaleDiscount"))))
            Else
                ProductDiscountBox.Text = ""
            End If
            If Not drdr.Item("Description") Is DBNull.Value Then
                ProductDescriptionBox.Text = (drdr.Item("Description").ToString)
            Else
                ProductDescriptionBox.Text = ("")
            End If
            ' Setting the quantity raises QtyTextBox.TextChanged, which makes
            ' QtyTextBox_TextChanged recompute the line with the price and discount already
            ' filled above.
            If Trim(QtyTextBox.Text) = "" Then
                QtyTextBox.Text = "1"
            End If
            ' Same arithmetic as QtyTextBox_TextChanged, without the discount scheme: quantity ×
            ' price, less the percentage discount. For example, 2 × 50 = 100, and with 10 in the
            ' discount box the total is 90. A quantity of zero or less shows 0.
            Dim TotalAmt As Decimal = 0
            If Val(QtyTextBox.Text) <= 0 Then
                TotalPriceBox.Text = AppUtilities.FormatAmount(TotalAmt)
            Else
                TotalAmt = Val(QtyTextBox.Text) * Val(SalePriceTextBox.Text)
                Dim DiscAmt As Decimal = 0
                If Val(ProductDiscountBox.Text) > 0 Then
                    DiscAmt = TotalAmt * Val(ProductDiscountBox.Text) / 100
                End If
                TotalAmt = TotalAmt - DiscAmt
                TotalPriceBox.Text = AppUtilities.FormatAmount(Math.Round(TotalAmt, 2))
                TotalPriceBox.Text = AppUtilities.FormatAmount(TotalAmt)
            End If
            ' Cess is filled only when cess is enabled and the invoice type is "GST". A null
            ' CessRate leaves whatever CessBox already held.
            If My.Forms.DashboardForm.GstCessEnabled = True Then
                If TypeComboBox.SelectedItem.ToString() = "GST" Then
                    If Not drdr.Item("CessRate") Is DBNull.Value Then
                        CessBox.Text = Val(drdr.Item("CessRate"))
                    End If
                End If
            End If
            ' GstRate is empty for non-GST types; Val of an empty string is 0, so a GST invoice
            ' with no rate found shows 0 here.
            If TypeComboBox.SelectedItem.ToString() = "GST" Then
                ItemTaxBox.Text = AppUtilities.FormatAmount(CDec(Val(GstRate)))
            End If
            UomComboBox.Focus()
            ' A whole-number MRP is shown without decimals: "120.00" displays as 120. Non-whole
            ' values such as "45.50" fail the comparison because CInt rounds, so they stay as
            ' text.
            If Mrp <> String.Empty Then
                If Val(Mrp) = CInt(Mrp) Then
                    MrpTextBox.Text = CInt(Mrp)
                Else
                    MrpTextBox.Text = Mrp
                End If
            Else
                MrpTextBox.Text = Mrp
            End If

            ' The tax-adjusted minimum price is kept in _lastMinSalePrice and passed with MRP, the
            ' current unit and "1" to ShowProductDetails while the reader is still open.
            _lastMinSalePrice = minPrice
            ShowProductDetails(drdr.Item("Id").ToString, "PRODUCT MASTER", "", Mrp, minPrice, Trim(UomComboBox.Text), "1")
        Else
            ' No active product matched: the entry fields are cleared, with the unit box changed
            ' while ProcessItemLookup is detached so the clearing triggers no lookup.
            ItemTaxBox.Text = ""
            RemoveHandler UomComboBox.SelectedIndexChanged, AddressOf ProcessItemLookup
            UomComboBox.Text = ""
            _firstUnitPricesSaved = False
            AddHandler UomComboBox.SelectedIndexChanged, AddressOf ProcessItemLookup
            MrpTextBox.Text = ""
            QtyTextBox.Text = ""
            SalePriceTextBox.Text = ""
            ProductDiscountBox.Text = ""
            ProductDescriptionBox.Text = ""
            CessBox.Text = ""
            SerialNumberBox.Text = ""
            PriceInfoPanel.Visible = False
            PriceInfoLabel.Visible = False
        End If
        Finally
        ' The reader is closed before the connection, so _connection is free for later calls even
        ' when loading threw.
        If drdr IsNot Nothing Then drdr.Close()
        _connection.Close()
        End Try
        ' Runs after the handler is reattached and the connection closed, so selecting the default
        ' sales unit can raise SelectedIndexChanged and let ProcessItemLookup respond. It applies
        ' only on the ShowLogo path, where DefSalesUnit was read.
        If Defaults.ShowLogo = True And defSalesUnit <> String.Empty Then
            UomComboBox.Text = defSalesUnit
        End If
    End Sub
    ''' <summary>
    ''' Loads the product whose Id equals SearchedByPId, using the same rules as LoadProductByName.
    ''' The name needed by the tax-rate and product-type lookups is taken from the row's ProductName
    ''' column. This version does not move focus to the unit box.
    ''' </summary>
    Private Sub LoadProductById(SearchedByPId As String)
        Dim Mrp As String = String.Empty
        Dim minPrice As String = String.Empty
        Dim SalePrice As String = String.Empty
        Dim defSalesUnit As String = String.Empty
        ' _connection must be closed on entry; it is opened here and closed in the Finally below.
        _connection.Open()
        Dim drdr As SqlCeDataReader = Nothing
        Try
        Dim cmdJrp As String = "select ProductName, UoM, SalePrice, SaleDiscount, Description, MinSalePrice, MRP, SalePrice2, SalePrice3, CessRate, IgstRate, SecondUnit, DefSalesUnit from ProductMaster where Id = @Id" _
      & " and Deleted = 0 and Status = 1"
        Dim cmd As New SqlCeCommand(cmdJrp, _connection)
        cmd.Parameters.AddWithValue("Id", SearchedByPId)
        drdr = cmd.ExecuteReader()
        If drdr.Read Then
            ' ProcessItemLookup stays detached while the unit list and text are rebuilt, so these
            ' programmatic changes trigger no lookup.
            RemoveHandler UomComboBox.SelectedIndexChanged, AddressOf ProcessItemLookup
            If Defaults.ShowLogo = True Then
                UomComboBox.DataSource = Nothing
                UomComboBox.Items.Clear()
                If Not drdr.Item("UoM") Is DBNull.Value Then
                    UomComboBox.Items.Add(drdr.Item("UoM").ToString)
                    UomComboBox.Text = (drdr.Item("UoM").ToString)
                End If
                If Not drdr.Item("SecondUnit") Is DBNull.Value Then
                    UomComboBox.Items.Add(drdr.Item("SecondUnit").ToString)
                End If
                If Not drdr.Item("DefSalesUnit") Is DBNull.Value Then
                    defSalesUnit = drdr.Item("DefSalesUnit").ToString
                End If
                _firstUnitPricesSaved = False
            Else
                If Not drdr.Item("UoM") Is DBNull.Value Then
                    UomComboBox.Text = (drdr.Item("UoM").ToString)
                Else
                    UomComboBox.Text = ""
                End If
                _firstUnitPricesSaved = False
            End If
            AddHandler UomComboBox.SelectedIndexChanged, AddressOf ProcessItemLookup
            If Not drdr.Item("MRP") Is DBNull.Value Then
                Mrp = drdr.Item("MRP").ToString
            End If
            If Not drdr.Item("MinSalePrice") Is DBNull.Value Then
                minPrice = drdr.Item("MinSalePrice").ToString
            End If
            ' The price column is chosen by _priceCategory with a fallback to SalePrice, exactly
            ' as in the name-based loader.
            Select Case _priceCategory
                Case 0
                    If Not drdr.Item("SalePrice") Is DBNull.Value Then
                        SalePrice = AppUtilities.FormatAmount(CDec(drdr.Item("SalePrice")))
                    End If
                Case 1
                    If Not drdr.Item("SalePrice2") Is DBNull.Value Then
                        SalePrice = AppUtilities.FormatAmount(CDec(drdr.Item("SalePrice2")))
                    End If
                Case 2
                    If Not drdr.Item("SalePrice3") Is DBNull.Value Then
                        SalePrice = AppUtilities.FormatAmount(CDec(drdr.Item("SalePrice3")))
                    End If
                Case Else
                    If Not drdr.Item("SalePrice") Is DBNull.Value Then
                        SalePrice = AppUtilities.FormatAmount(CDec(drdr.Item("SalePrice")))
                    End If
            End Select
            ' The price list is keyed by the searched Id. It overrides MRP, minimum price and sale
            ' price only when its element 2 is non-empty.
            If My.Forms.DashboardForm.UseProductPriceList = True Then
                Dim Prs As String() = BillingData.GetProductPrices(SearchedByPId)
                If Prs(2) <> String.Empty Then
                    If Prs(0) <> String.Empty Then
                        Mrp = Prs(0)
                    Else
                        Mrp = String.Empty
                    End If
                    If Prs(1) <> String.Empty Then
                        minPrice = Prs(1)
                    Else
                        minPrice = String.Empty
                    End If
                    Select Case _priceCategory
                        Case 0
                            SalePrice = Prs(2)
                        Case 1
                            SalePrice = Prs(3)
                        Case 2
                            SalePrice = Prs(4)
                        Case Else
                            SalePrice = Prs(2)
                    End Select

                End If
            End If
            ' The name-based lookups use ProductName read from the current row, so they must run
            ' before the reader is closed in Finally.
            Dim HSNCode As String = BillingData.GetProductType(SearchedByPId)
            Dim ProdType As String = BillingData.GetProductTypeByName(drdr.Item("ProductName").ToString)
            Dim GstRate As String = String.Empty
            ' The sale price is either taken as is or divided by (1 + rate/100), depending on
            ' invoice type and SalePriceExcludesTax. Apparel and Footwear rates apply at or below
            ' their price limits.
            If SalePrice <> String.Empty Then
                If TypeComboBox.SelectedItem.ToString() = "Non GST" OrElse TypeComboBox.SelectedItem.ToString() = "Bill of Supply" Then
                    SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(Val(SalePrice)))
                ElseIf My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                    SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(Val(SalePrice)))
                    GstRate = BillingData.GetProductTaxRatesByName(drdr.Item("ProductName").ToString())(2)
                Else
                    Dim gstRateInDecimal As String = BillingData.GetProductTaxRatesByName(drdr.Item("ProductName").ToString())(2)
                    If ProdType = "Product" Then
                        Select Case HSNCode
                            Case "Apparel"
                                If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty Then
                                    If CDec(Val(SalePrice)) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                        gstRateInDecimal = My.Forms.DashboardForm.ApparelTaxRate
                                    End If
                                End If
                            Case "Footwear"
                                If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty Then
                                    If CDec(Val(SalePrice)) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                        gstRateInDecimal = My.Forms.DashboardForm.FootwearTaxRate
                                    End If
                                End If
                        End Select
                    End If
                    GstRate = gstRateInDecimal
                    If gstRateInDecimal <> "" Then
                        Dim taxDivisor As Decimal = CDec(gstRateInDecimal) / 100
                        taxDivisor = taxDivisor + 1
                        taxDivisor = CDec(Val(SalePrice)) / taxDivisor
                        SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(Format(taxDivisor, "0.00")))
                    Else
                        SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(Val(SalePrice)))
                    End If
                End If
            Else
                If TypeComboBox.SelectedItem.ToString = "GST" Then
                    GstRate = BillingData.GetProductTaxRatesByName(drdr.Item("ProductName").ToString())(2)
                End If
            End If
            ' The minimum price is converted with its own limit comparison, independent of the
            ' rate chosen for the sale price.
            If minPrice <> String.Empty Then
                If TypeComboBox.SelectedItem.ToString() = "Non GST" OrElse TypeComboBox.SelectedItem.ToString() = "Bill of Supply" Then
                    minPrice = AppUtilities.FormatAmount(CDec(Val(minPrice)))
                ElseIf My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                    minPrice = AppUtilities.FormatAmount(CDec(Val(minPrice)))
                Else
                    Dim gstRateInDecimal As String = BillingData.GetProductTaxRatesByName(drdr.Item("ProductName").ToString())(2)
                    If ProdType = "Product" Then
                        Select Case HSNCode
                            Case "Apparel"
                                If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty Then
                                    If CDec(Val(minPrice)) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                        gstRateInDecimal = My.Forms.DashboardForm.ApparelTaxRate
                                    End If
                                End If
                            Case "Footwear"
                                If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty Then
                                    If CDec(Val(minPrice)) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                        gstRateInDecimal = My.Forms.DashboardForm.FootwearTaxRate
                                    End If
                                End If
                        End Select
                    End If
                    If gstRateInDecimal <> "" Then
                        Dim taxDivisor As Decimal = CDec(gstRateInDecimal) / 100
                        taxDivisor = taxDivisor + 1
                        taxDivisor = CDec(Val(minPrice)) / taxDivisor
                        minPrice = AppUtilities.FormatAmount(CDec(Format(taxDivisor, "0.00")))
                    Else
                        minPrice = AppUtilities.FormatAmount(CDec(Val(minPrice)))
                    End If
                End If
            End If

            If Not drdr.Item("SaleDiscount") Is DBNull.Value Then
                ProductDiscountBox.Text = (AppUtilities.FormatAmount(CDec(drdr.Item("SaleDiscount"))))
            Else
                ProductDiscountBox.Text = ""
            End If
            If Not drdr.Item("Description") Is DBNull.Value Then
                ProductDescriptionBox.Text = (drdr.Item("Description").ToString)
            Else
                ProductDescriptionBox.Text = ("")
            End If
            If Trim(QtyTextBox.Text) = "" Then
                QtyTextBox.Text = "1"
            End If
            ' The line total is quantity × sale price less the percentage discount. For example, 3
            ' × 20 = 60, and with 5 in the discount box the total is 57.
            Dim TotalAmt As Decimal = 0
            If Val(QtyTextBox.Text) <= 0 Then
                TotalPriceBox.Text = AppUtilities.FormatAmount(TotalAmt)
            Else
                TotalAmt = Val(QtyTextBox.Text) * Val(SalePriceTextBox.Text)
                Dim DiscAmt As Decimal = 0
                If Val(ProductDiscountBox.Text) > 0 Then
                    DiscAmt = TotalAmt * Val(ProductDiscountBox.Text) / 100
                End If
                TotalAmt = TotalAmt - DiscAmt
                TotalPriceBox.Text = AppUtilities.FormatAmount(Math.Round(TotalAmt, 2))
                TotalPriceBox.Text = AppUtilities.FormatAmount(TotalAmt)
            End If
            If My.Forms.DashboardForm.GstCessEnabled = True Then
                If TypeComboBox.SelectedItem.ToString() = "GST" Then
                    If Not drdr.Item("CessRate") Is DBNull.Value Then
                        CessBox.Text = Val(drdr.Item("CessRate"))
                    End If
                End If
            End If
            If TypeComboBox.SelectedItem.ToString() = "GST" Then
                ItemTaxBox.Text = AppUtilities.FormatAmount(CDec(Val(GstRate)))
            End If
            ' A whole-number MRP is shown without decimals; other values are kept as they are.
            If Mrp <> String.Empty Then
                If Val(Mrp) = CInt(Mrp) Then
                    MrpTextBox.Text = CInt(Mrp)
                Else
                    MrpTextBox.Text = Mrp
                End If
            Else
                MrpTextBox.Text = Mrp
            End If
            ' The tax-adjusted minimum price is saved and passed to ShowProductDetails along with
            ' the searched Id and the current unit text.
            _lastMinSalePrice = minPrice
            ShowProductDetails(SearchedByPId, "PRODUCT MASTER", "", Mrp, minPrice, Trim(UomComboBox.Text), "1")
        Else
            ' No active product has this Id, so the entry controls are reset and ProcessItemLookup
            ' is kept detached while the unit text is blanked.
            ItemTaxBox.Text = ""
            RemoveHandler UomComboBox.SelectedIndexChanged, AddressOf ProcessItemLookup
            UomComboBox.Text = ""
            _firstUnitPricesSaved = False
            AddHandler UomComboBox.SelectedIndexChanged, AddressOf ProcessItemLookup
            MrpTextBox.Text = ""
            QtyTextBox.Text = ""
            SalePriceTextBox.Text = ""
            ProductDiscountBox.Text = ""
            ProductDescriptionBox.Text = ""
            SerialNumberBox.Text = ""
            CessBox.Text = ""
            PriceInfoPanel.Visible = False
            PriceInfoLabel.Visible = False
        End If
        Finally
        If drdr IsNot Nothing Then drdr.Close()
        _connection.Close()
        End Try
        ' Applies the remembered default sales unit after the handler is back and the connection
        ' closed, so any lookup it triggers can use the connection.
        If Defaults.ShowLogo = True And defSalesUnit <> String.Empty Then
            UomComboBox.Text = defSalesUnit
        End If
    End Sub

    ''' <summary>
    ''' Recomputes the line total whenever the quantity changes, but only once an item is entered.
    ''' ApplyDiscountScheme runs before the discount box is read, so the percentage applied is
    ''' whatever that call leaves in ProductDiscountBox. It is told whether the bill is to "Customer
    ''' A/c".
    ''' </summary>
    Private Sub QtyTextBox_TextChanged(sender As Object, e As EventArgs) Handles QtyTextBox.TextChanged
        If Trim(ItemTextBox.Text) <> "" Then
            Dim Total As Decimal = 0
            If Val(QtyTextBox.Text) <= 0 Then
                TotalPriceBox.Text = AppUtilities.FormatAmount(Math.Round(Total, 2))
            Else
                ' The gross amount is taken before ApplyDiscountScheme, so only the discount
                ' percentage, not the sale price, is picked up from that call.
                Total = Val(QtyTextBox.Text) * Val(SalePriceTextBox.Text)
                If BillToComboBox.SelectedItem = "Customer A/c" Then
                    ApplyDiscountScheme(Trim(ItemTextBox.Text), Val(QtyTextBox.Text), True)
                Else
                    ApplyDiscountScheme(Trim(ItemTextBox.Text), Val(QtyTextBox.Text), False)
                End If
                Dim DiscAmt As Decimal = 0
                If Val(ProductDiscountBox.Text) > 0 Then
                    DiscAmt = Total * Val(ProductDiscountBox.Text) / 100
                End If
                Total = Total - DiscAmt
                ' Example: 4 × 25 = 100 with 12.5 in the discount box gives a discount of 12.50
                ' and a total of 87.50. A zero discount clears the amount box instead of showing
                ' 0.
                TotalPriceBox.Text = AppUtilities.FormatAmount(Math.Round(Total, 2))
                If DiscAmt > 0 Then
                    ' Writing the amount box raises OnDiscountAmountChanged, but that handler acts
                    ' only when the box has focus, so this update does not feed back into the
                    ' percentage.
                    ProductDiscountAmountBox.Text = AppUtilities.FormatAmount(Math.Round(DiscAmt, 2))
                Else
                    ProductDiscountAmountBox.Text = ""
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Recomputes the total from a discount amount the user types, and back-fills the matching
    ''' percentage. Running only while the box has focus keeps it from reacting to the amount
    ''' written by QtyTextBox_TextChanged.
    ''' </summary>
    Private Sub OnDiscountAmountChanged(sender As Object, e As EventArgs) Handles ProductDiscountAmountBox.TextChanged
        If ProductDiscountAmountBox.Focused = True Then
            Dim Total As Decimal = 0
            If Val(QtyTextBox.Text) <= 0 Then
                TotalPriceBox.Text = AppUtilities.FormatAmount(Math.Round(Total, 2))
            Else
                Total = Val(QtyTextBox.Text) * Val(SalePriceTextBox.Text)
                Dim DiscP As Decimal = 0
                ' The Total check avoids dividing by zero when the price is empty. The percentage
                ' is (amount / gross) × 100: with a gross of 100 and an amount of 15, it gives 15
                ' and a total of 85.
                If Val(ProductDiscountAmountBox.Text) > 0 AndAlso Total <> 0 Then
                    DiscP = (Val(ProductDiscountAmountBox.Text) / Total) * 100
                End If
                ' The typed amount is subtracted even when the gross is zero, so an amount with no
                ' price yields a negative total.
                Total = Total - Val(ProductDiscountAmountBox.Text)
                TotalPriceBox.Text = AppUtilities.FormatAmount(Math.Round(Total, 2))
                If DiscP > 0 Then
                    ProductDiscountBox.Text = AppUtilities.FormatAmount(Math.Round(DiscP, 2))
                Else
                    ProductDiscountBox.Text = ""
                End If
            End If
        End If
    End Sub
End Class
