' Fills the proforma invoice's item-entry fields from one stock serial record. It reads the serial
' row, works out the product's prices, then reads the product master to set the name, units, sale
' price, minimum price, discount, tax and line total. Prices come first from the serial row for
' the active price category, then from the product price list when that is enabled, and last from
' the product master itself. When the bill type uses GST and stored prices include tax, each price
' is divided back to a pre-tax amount using the product's rate. Apparel and footwear rates replace
' that rate when the price is at or below their configured limits. Handlers on the item and unit
' controls are detached while fields are written, and the item text handler is attached again
' before the method returns.
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Drawing.Imaging
Imports DevExpress.Utils
Imports System.Management
Imports zkemkeeper
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraBars
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports System.Data.SqlServerCe
Imports DevExpress.XtraEditors.Repository

Partial Public Class ProformaInvoiceForm
    Inherits Form

    ''' <summary>
    ''' Set to False each time this method loads a product's units; nothing in this file sets it to
    ''' True.
    ''' </summary>
    Dim uomMrpEditCycle As Boolean
    ''' <summary>
    ''' Minimum sale price from the last LoadProductBySerial call, as a formatted string after any
    ''' tax-exclusive conversion; empty when the product had none.
    ''' </summary>
    Dim oldselpurrate As String

    ''' <summary>
    ''' Takes a stock serial Id and fills the item controls and oldselpurrate; nothing is returned.
    ''' PriceCategory chooses which of the three sale-price columns applies, and 0 or any value
    ''' outside 0 to 2 uses the first.
    ''' </summary>
    Friend Sub LoadProductBySerial(id As String)
        ' Exiting before the handler is removed leaves the fields and event wiring untouched when
        ' no serial is chosen.
        If id = "" Then Exit Sub
        ' Detached first so that ClearItemFields and later writes to ItemTextBox do not start list
        ' filtering; every normal path below attaches it again.
        RemoveHandler ItemTextBox.TextChanged, AddressOf FilterProductList
        ClearItemFields()
        Dim prevproid As String = String.Empty
        Dim selrateprice As String = String.Empty
        Dim minrateprice As String = String.Empty
        Dim mrp As String = String.Empty
        ' Serial-level prices take priority over the product master's; each value stays empty when
        ' its column is null or no row matches.
        Dim selectQuery As String = "Select SerialNo, ProductId, MinSalePrice, SalePrice, MRP, SalePrice2, SalePrice3 FROM StockSerials WHERE Id = @Id"
        ' Each query opens its own connection, which the Using block closes even if reading fails.
        Using connection As New SqlCeConnection(consString)
            Using command As New SqlCeCommand(selectQuery, connection)
                command.Parameters.AddWithValue("Id", id)
                connection.Open()
                Using reader As SqlCeDataReader = command.ExecuteReader()
                    ' Only the first matching row is read; with no match every price stays empty
                    ' and prevproid stays empty too.
                    If (reader.Read()) Then
                        If reader("ProductId") IsNot DBNull.Value Then
                            prevproid = reader("ProductId").ToString()
                        End If
                        If reader("MinSalePrice") IsNot DBNull.Value Then
                            minrateprice = reader("MinSalePrice").ToString()
                        End If
                        ' Only the column for the active category is read. For example,
                        ' PriceCategory 1 reads SalePrice2, and values outside 0 to 2 fall back to
                        ' SalePrice.
                        Select Case PriceCategory
                            Case 0
                                If reader("SalePrice") IsNot DBNull.Value Then
                                    selrateprice = reader("SalePrice").ToString()
                                End If
                            Case 1
                                If reader("SalePrice2") IsNot DBNull.Value Then
                                    selrateprice = reader("SalePrice2").ToString()
                                End If
                            Case 2
                                If reader("SalePrice3") IsNot DBNull.Value Then
                                    selrateprice = reader("SalePrice3").ToString()
                                End If
                            Case Else
                                If reader("SalePrice") IsNot DBNull.Value Then
                                    selrateprice = reader("SalePrice").ToString()
                                End If
                        End Select
                        If reader("MRP") IsNot DBNull.Value Then
                            mrp = reader("MRP").ToString()
                        End If
                        If reader("SerialNo") IsNot DBNull.Value Then
                            Dim serino As String = reader("SerialNo").ToString()
                        End If
                    End If
                End Using
            End Using
        End Using
        ' An empty sale price means the serial row gave none, so the product price list is checked
        ' next, but only when the dashboard setting enables it.
        If selrateprice = String.Empty Then
            If My.Forms.DashboardForm.UseProductPriceList = True Then
                ' The returned array is read by position: 0 is MRP, 1 is the minimum price, and 2
                ' to 4 are the sale prices for price categories 0 to 2.
                Dim spl() As String = BillingData.GetProductPrices(prevproid)
                ' The list is applied only when its first sale price is present. Its MRP and
                ' minimum price then replace the serial values even when blank. If the active
                ' category's own entry is empty, selrateprice stays empty and the master prices
                ' are used below.
                If spl(2) <> String.Empty Then
                    If spl(0) <> String.Empty Then
                        mrp = spl(0)
                    Else
                        mrp = String.Empty
                    End If
                    If spl(1) <> String.Empty Then
                        minrateprice = spl(1)
                    Else
                        minrateprice = String.Empty
                    End If
                    Select Case PriceCategory
                        Case 0
                            selrateprice = spl(2)
                        Case 1
                            selrateprice = spl(3)
                        Case 2
                            selrateprice = spl(4)
                        Case Else
                            selrateprice = spl(2)
                    End Select
                End If
            End If
        End If
        ' Becomes True only when an active product master row is found; it controls the
        ' stock-information display at the end.
        Dim shouldByTsn As Boolean = False
        ' Collects the tax rate percentage behind the shown sale price. It is never filled for Non
        ' GST or Bill of Supply bills.
        Dim proadutype As String = String.Empty
        ' Status = 1 limits the lookup to active products. If the product is inactive or prevproid
        ' is empty, no row is read. The item fields then keep what ClearItemFields left, except
        ' MRP and oldselpurrate, which are set after this block.
        Dim selectQuery1 As String = "Select ProductName, SalePrice, UoM, SaleDiscount, Description, SerialTracking, MinSalePrice, MRP, SalePrice2, SalePrice3, CessRate, IgstRate, SecondUnit from ProductMaster where Id = @Id and Status = 1"
        Using connection As New SqlCeConnection(consString)
            Using command As New SqlCeCommand(selectQuery1, connection)
                command.Parameters.AddWithValue("Id", prevproid)
                connection.Open()
                Using reader As SqlCeDataReader = command.ExecuteReader()
                    If (reader.Read()) Then
                        If reader("ProductName") IsNot DBNull.Value Then
                            ' The handler is already off at this point, so this pair writes the
                            ' product name without filtering and then turns filtering back on.
                            RemoveHandler ItemTextBox.TextChanged, AddressOf FilterProductList
                            ItemTextBox.Text = reader("ProductName").ToString()
                            AddHandler ItemTextBox.TextChanged, AddressOf FilterProductList
                        End If
                        ' Without this, ProcessQuantityChange would run while the unit combo is
                        ' rebuilt or its text is set.
                        RemoveHandler UomComboBox.SelectedIndexChanged, AddressOf ProcessQuantityChange
                        ' With Defaults.ShowLogo set, the combo gets a fresh list holding the base
                        ' unit, which is selected, and the second unit if there is one. Otherwise
                        ' only its text is set, and a null unit blanks it.
                        If Defaults.ShowLogo = True Then
                            ' DataSource is cleared first because the Items collection of a
                            ' WinForms combo cannot be changed while it is data-bound.
                            UomComboBox.DataSource = Nothing
                            UomComboBox.Items.Clear()
                            If reader("UoM") IsNot DBNull.Value Then
                                UomComboBox.Items.Add(reader("UoM").ToString())
                                UomComboBox.Text = reader("UoM").ToString()
                            End If
                            If reader("SecondUnit") IsNot DBNull.Value Then
                                UomComboBox.Items.Add(reader("SecondUnit").ToString())
                            End If
                            uomMrpEditCycle = False
                        Else
                            If reader("UoM") IsNot DBNull.Value Then
                                UomComboBox.Text = reader("UoM").ToString
                            Else
                                UomComboBox.Text = ""
                            End If
                            uomMrpEditCycle = False
                        End If
                        AddHandler UomComboBox.SelectedIndexChanged, AddressOf ProcessQuantityChange
                        ' prdop is the product type looked up by Id, and prdlistmet is the type
                        ' looked up by the displayed name. The apparel and footwear rate swaps
                        ' below apply only when the name lookup returns "Product".
                        Dim prdop As String = BillingData.GetProductType(prevproid)
                        Dim prdlistmet As String = BillingData.GetProductTypeByName(ItemTextBox.Text)
                        ' With no price from the serial or price list, MRP, minimum price and sale
                        ' price come from the master row. The Else branch instead converts the
                        ' prices already found.
                        If selrateprice = String.Empty Then
                            If reader("MRP") IsNot DBNull.Value Then
                                mrp = reader("MRP").ToString
                            End If
                            If reader("MinSalePrice") IsNot DBNull.Value Then
                                ' Non GST and Bill of Supply bills use stored prices as they are.
                                ' TypeComboBox must have a selection here, because its
                                ' SelectedItem is read directly.
                                If TypeComboBox.SelectedItem.ToString = "Non GST" OrElse TypeComboBox.SelectedItem.ToString = "Bill of Supply" Then
                                    minrateprice = AppUtilities.FormatAmount(reader("MinSalePrice"))
                                Else
                                    ' When stored prices already exclude tax they are only
                                    ' formatted; otherwise the tax-inclusive price is divided by
                                    ' one plus the rate.
                                    If My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                                        minrateprice = AppUtilities.FormatAmount(reader("MinSalePrice"))
                                    Else
                                        ' Element 2 of the tax-rate array is used as the
                                        ' percentage, and it is looked up by product name, not by
                                        ' Id.
                                        Dim minratetaxper As String = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString)(2)
                                        If prdlistmet = "Product" Then
                                            Select Case prdop
                                                Case "Apparel"
                                                    ' An apparel product priced at or below the
                                                    ' configured limit takes the dedicated apparel rate,
                                                    ' and an empty limit turns the swap off. Footwear
                                                    ' follows the same rule with its own limit and rate.
                                                    ' The limit is compared against the tax-inclusive
                                                    ' stored price.
                                                    If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty AndAlso Convert.ToDouble(CDec(reader("MinSalePrice"))) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                                        minratetaxper = My.Forms.DashboardForm.ApparelTaxRate
                                                    End If
                                                Case "Footwear"
                                                    If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty AndAlso Convert.ToDouble(CDec(reader("MinSalePrice"))) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                                        minratetaxper = My.Forms.DashboardForm.FootwearTaxRate
                                                    End If
                                            End Select
                                        End If
                                        ' Worked example: rate "18" gives pp = 1.18, and a stored
                                        ' minimum of 118 gives vv = 100, shown as 100.00. An empty
                                        ' rate leaves the price unconverted.
                                        If minratetaxper <> "" Then
                                            Dim pp, vv As Decimal
                                            pp = minratetaxper
                                            pp /= 100
                                            pp += 1
                                            vv = reader("MinSalePrice")
                                            vv /= pp
                                            minrateprice = AppUtilities.FormatAmount(Format(vv, "0.00"))
                                        Else
                                            minrateprice = AppUtilities.FormatAmount(reader("MinSalePrice"))
                                        End If
                                    End If
                                End If
                            End If
                            'Sale Price by Round of
                            Select Case PriceCategory
                                ' The sale price comes from the master column for the active
                                ' category, using the same conversion as the minimum price and
                                ' also recording the rate in proadutype. If that column is null,
                                ' SalePriceTextBox is not written and proadutype stays empty.
                                Case 0
                                    If reader("SalePrice") IsNot DBNull.Value Then
                                        If TypeComboBox.SelectedItem.ToString = "Non GST" OrElse TypeComboBox.SelectedItem.ToString = "Bill of Supply" Then
                                            SalePriceTextBox.Text = AppUtilities.FormatAmount(reader("SalePrice"))
                                        Else
                                            If My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                                                SalePriceTextBox.Text = AppUtilities.FormatAmount(reader("SalePrice"))
                                                ' With tax-exclusive prices, the plain product rate
                                                ' is recorded, without the apparel or footwear swap.
                                                proadutype = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString)(2)
                                            Else
                                                Dim istaxper As String = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString)(2)
                                                If prdlistmet = "Product" Then
                                                    Select Case prdop
                                                        Case "Apparel"
                                                            If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty AndAlso Convert.ToDouble(CDec(reader("SalePrice"))) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                                                istaxper = My.Forms.DashboardForm.ApparelTaxRate
                                                            End If
                                                        Case "Footwear"
                                                            If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty AndAlso Convert.ToDouble(CDec(reader("SalePrice"))) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                                                istaxper = My.Forms.DashboardForm.FootwearTaxRate
                                                            End If
                                                    End Select
                                                End If
                                                ' Recorded so that the item tax combo later shows
                                                ' exactly the rate the price was divided by,
                                                ' including any apparel or footwear swap.
                                                proadutype = istaxper
                                                If istaxper <> "" Then
                                                    Dim pp, vv As Decimal
                                                    pp = istaxper
                                                    pp /= 100
                                                    pp += 1
                                                    vv = reader("SalePrice")
                                                    vv /= pp
                                                    SalePriceTextBox.Text = AppUtilities.FormatAmount(Format(vv, "0.00"))
                                                Else
                                                    SalePriceTextBox.Text = AppUtilities.FormatAmount(reader("SalePrice"))
                                                End If
                                            End If
                                        End If
                                    End If
                                ' Same flow as case 0, reading SalePrice2 for both the limit check
                                ' and the conversion.
                                Case 1
                                    If reader("SalePrice2") IsNot DBNull.Value Then
                                        If TypeComboBox.SelectedItem.ToString = "Non GST" OrElse TypeComboBox.SelectedItem.ToString = "Bill of Supply" Then
                                            SalePriceTextBox.Text = AppUtilities.FormatAmount(reader("SalePrice2"))
                                        Else
                                            If My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                                                SalePriceTextBox.Text = AppUtilities.FormatAmount(reader("SalePrice2"))
                                                proadutype = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString)(2)
                                            Else
                                                Dim istaxper As String = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString)(2)
                                                If prdlistmet = "Product" Then
                                                    Select Case prdop
                                                        Case "Apparel"
                                                            If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty AndAlso Convert.ToDouble(CDec(reader("SalePrice2"))) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                                                istaxper = My.Forms.DashboardForm.ApparelTaxRate
                                                            End If
                                                        Case "Footwear"
                                                            If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty AndAlso Convert.ToDouble(CDec(reader("SalePrice2"))) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                                                istaxper = My.Forms.DashboardForm.FootwearTaxRate
                                                            End If
                                                    End Select
                                                End If
                                                proadutype = istaxper
                                                If istaxper <> "" Then
                                                    Dim pp, vv As Decimal
                                                    pp = istaxper
                                                    pp /= 100
                                                    pp += 1
                                                    vv = reader("SalePrice2")
                                                    vv /= pp
                                                    SalePriceTextBox.Text = AppUtilities.FormatAmount(Format(vv, "0.00"))
                                                Else
                                                    SalePriceTextBox.Text = AppUtilities.FormatAmount(reader("SalePrice2"))
                                                End If
                                            End If
                                        End If
                                    End If
                                ' Same flow as case 0, reading SalePrice3.
                                Case 2
                                    If reader("SalePrice3") IsNot DBNull.Value Then
                                        If TypeComboBox.SelectedItem.ToString = "Non GST" OrElse TypeComboBox.SelectedItem.ToString = "Bill of Supply" Then
                                            SalePriceTextBox.Text = AppUtilities.FormatAmount(reader("SalePrice3"))
                                        Else
                                            If My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                                                SalePriceTextBox.Text = AppUtilities.FormatAmount(reader("SalePrice3"))
                                                proadutype = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString)(2)
                                            Else
                                                Dim istaxper As String = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString)(2)
                                                If prdlistmet = "Product" Then
                                                    Select Case prdop
                                                        Case "Apparel"
                                                            If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty AndAlso Convert.ToDouble(CDec(reader("SalePrice3"))) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                                                istaxper = My.Forms.DashboardForm.ApparelTaxRate
                                                            End If
                                                        Case "Footwear"
                                                            If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty AndAlso Convert.ToDouble(CDec(reader("SalePrice3"))) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                                                istaxper = My.Forms.DashboardForm.FootwearTaxRate
                                                            End If
                                                    End Select
                                                End If
                                                proadutype = istaxper
                                                If istaxper <> "" Then
                                                    Dim pp, vv As Decimal
                                                    pp = istaxper
                                                    pp /= 100
                                                    pp += 1
                                                    vv = reader("SalePrice3")
                                                    vv /= pp
                                                    SalePriceTextBox.Text = AppUtilities.FormatAmount(Format(vv, "0.00"))
                                                Else
                                                    SalePriceTextBox.Text = AppUtilities.FormatAmount(reader("SalePrice3"))
                                                End If
                                            End If
                                        End If
                                    End If
                                ' Unknown categories fall back to SalePrice, the same choice the
                                ' serial lookup makes.
                                Case Else
                                    If reader("SalePrice") IsNot DBNull.Value Then
                                        If TypeComboBox.SelectedItem.ToString = "Non GST" OrElse TypeComboBox.SelectedItem.ToString = "Bill of Supply" Then
                                            SalePriceTextBox.Text = AppUtilities.FormatAmount(reader("SalePrice"))
                                        Else
                                            If My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                                                SalePriceTextBox.Text = AppUtilities.FormatAmount(reader("SalePrice"))
                                                proadutype = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString)(2)
                                            Else
                                                Dim istaxper As String = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString)(2)
                                                If prdlistmet = "Product" Then
                                                    Select Case prdop
                                                        Case "Apparel"
                                                            If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty AndAlso Convert.ToDouble(CDec(reader("SalePrice"))) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                                                istaxper = My.Forms.DashboardForm.ApparelTaxRate
                                                            End If
                                                        Case "Footwear"
                                                            If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty AndAlso Convert.ToDouble(CDec(reader("SalePrice"))) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                                                istaxper = My.Forms.DashboardForm.FootwearTaxRate
                                                            End If
                                                    End Select
                                                End If
                                                proadutype = istaxper
                                                If istaxper <> "" Then
                                                    Dim pp, vv As Decimal
                                                    pp = istaxper
                                                    pp /= 100
                                                    pp += 1
                                                    vv = reader("SalePrice")
                                                    vv /= pp
                                                    SalePriceTextBox.Text = AppUtilities.FormatAmount(Format(vv, "0.00"))
                                                Else
                                                    SalePriceTextBox.Text = AppUtilities.FormatAmount(reader("SalePrice"))
                                                End If
                                            End If
                                        End If
                                    End If
                            End Select
                        Else
                            ' Prices already found from the serial or price list go through the
                            ' same GST conversion. Here the limits are compared against those
                            ' strings converted with CDec, and an empty minimum price is skipped.
                            If minrateprice <> String.Empty Then
                                If TypeComboBox.SelectedItem.ToString = "Non GST" OrElse TypeComboBox.SelectedItem.ToString = "Bill of Supply" Then
                                    minrateprice = AppUtilities.FormatAmount(minrateprice)
                                Else
                                    If My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                                        minrateprice = AppUtilities.FormatAmount(minrateprice)
                                    Else
                                        Dim minratetaxper As String = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString)(2)
                                        If prdlistmet = "Product" Then
                                            Select Case prdop
                                                Case "Apparel"
                                                    If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty AndAlso Convert.ToDouble(CDec(minrateprice)) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                                        minratetaxper = My.Forms.DashboardForm.ApparelTaxRate
                                                    End If
                                                Case "Footwear"
                                                    If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty AndAlso Convert.ToDouble(CDec(minrateprice)) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                                        minratetaxper = My.Forms.DashboardForm.FootwearTaxRate
                                                    End If
                                            End Select
                                        End If
                                        If minratetaxper <> "" Then
                                            Dim pp, vv As Decimal
                                            pp = minratetaxper
                                            pp /= 100
                                            pp += 1
                                            vv = minrateprice
                                            vv /= pp
                                            minrateprice = AppUtilities.FormatAmount(Format(vv, "0.00"))
                                        Else
                                            minrateprice = AppUtilities.FormatAmount(minrateprice)
                                        End If
                                    End If
                                End If
                            End If
                            ' selrateprice is non-empty in this branch, so the sale price box is
                            ' written on every path here.
                            If TypeComboBox.SelectedItem.ToString = "Non GST" OrElse TypeComboBox.SelectedItem.ToString = "Bill of Supply" Then
                                SalePriceTextBox.Text = AppUtilities.FormatAmount(selrateprice)
                            Else
                                If My.Forms.DashboardForm.SalePriceExcludesTax = True Then
                                    SalePriceTextBox.Text = AppUtilities.FormatAmount(selrateprice)
                                    proadutype = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString)(2)
                                Else
                                    Dim istaxper As String = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString)(2)
                                    If prdlistmet = "Product" Then
                                        Select Case prdop
                                            Case "Apparel"
                                                If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty AndAlso Convert.ToDouble(CDec(selrateprice)) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                                    istaxper = My.Forms.DashboardForm.ApparelTaxRate
                                                End If
                                            Case "Footwear"
                                                If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty AndAlso Convert.ToDouble(CDec(selrateprice)) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                                    istaxper = My.Forms.DashboardForm.FootwearTaxRate
                                                End If
                                        End Select
                                    End If
                                    ' Recorded whether or not the rate is empty; an empty rate
                                    ' later shows as zero in the tax combo.
                                    proadutype = istaxper
                                    If istaxper <> "" Then
                                        Dim pp, vv As Decimal
                                        pp = istaxper
                                        pp /= 100
                                        pp += 1
                                        vv = selrateprice
                                        vv /= pp
                                        SalePriceTextBox.Text = AppUtilities.FormatAmount(Format(vv, "0.00"))
                                    Else
                                        SalePriceTextBox.Text = AppUtilities.FormatAmount(selrateprice)
                                    End If
                                End If
                            End If
                        End If
                        ' Discount and description always come from the master row; null values
                        ' blank their boxes.
                        If reader("SaleDiscount") IsNot DBNull.Value Then
                            ProductDiscountTextBox.Text = AppUtilities.FormatAmount(reader("SaleDiscount"))
                        Else
                            ProductDiscountTextBox.Text = ""
                        End If
                        If reader("Description") IsNot DBNull.Value Then
                            ProductDescriptionTextBox.Text = reader("Description").ToString()
                        Else
                            ProductDescriptionTextBox.Text = ""
                        End If
                        ' A blank quantity defaults to 1, so a freshly loaded item gets a non-zero
                        ' total.
                        If Trim(QuantityTextBox.Text) = "" Then
                            QuantityTextBox.Text = "1"
                        End If
                        ' The total is quantity times the shown sale price, less a percentage
                        ' discount, and a quantity of zero or less gives 0. Example: quantity 2,
                        ' price 50.00 and discount 10 give 100 - 10 = 90.
                        Dim primrp As Decimal = 0
                        If Val(QuantityTextBox.Text) <= 0 Then
                            TotalPriceTextBox.Text = AppUtilities.FormatAmount(primrp)
                        Else
                            primrp = Val(QuantityTextBox.Text) * Val(SalePriceTextBox.Text)
                            Dim prdiscper As Decimal = 0
                            If Val(ProductDiscountTextBox.Text) > 0 Then
                                prdiscper = Convert.ToDouble(primrp) * Val(ProductDiscountTextBox.Text) / 100
                            End If
                            primrp -= prdiscper
                            TotalPriceTextBox.Text = AppUtilities.FormatAmount(Decimal.Round(primrp, 2))
                            TotalPriceTextBox.Text = AppUtilities.FormatAmount(primrp)
                        End If
                        ' The cess rate is copied only for GST bills with cess enabled and a
                        ' non-null CessRate; otherwise CessComboBox keeps its text.
                        If My.Forms.DashboardForm.GstCessEnabled = True Then
                            If TypeComboBox.SelectedItem.ToString = "GST" Then
                                If reader("CessRate") IsNot DBNull.Value Then
                                    CessComboBox.Text = Val(reader("CessRate"))
                                End If
                            End If
                        End If
                        ' Val turns an empty proadutype into 0, so a GST bill without a recorded
                        ' rate shows zero tax.
                        If TypeComboBox.SelectedItem.ToString = "GST" Then
                            ItemTaxComboBox.Text = AppUtilities.FormatAmount(Val(proadutype))
                        End If
                        ' Focus moves to the quantity box and the code box is emptied once a
                        ' product has loaded.
                        QuantityTextBox.Focus()
                        CodeTextBox.Text = ""
                        RemoveHandler ItemTextBox.TextChanged, AddressOf FilterProductList
                        AddHandler ItemTextBox.TextChanged, AddressOf FilterProductList
                        shouldByTsn = True
                    End If
                End Using
            End Using
        End Using
        ' Whole-number MRPs are shown without decimals. "120.00" gives Val 120 and CInt 120, so
        ' 120 is shown. "99.50" gives 99.5 against CInt 100 (rounding to even), so the text stays
        ' as read. An empty MRP blanks the box.
        If mrp <> String.Empty Then
            If Val(mrp) = CInt(mrp) Then
                MrpTextBox.Text = CInt(mrp)
            Else
                MrpTextBox.Text = mrp
            End If
        Else
            MrpTextBox.Text = mrp
        End If
        ' Stores the final minimum price, after any conversion, in the form-level field.
        oldselpurrate = minrateprice
        ' Remove-then-add leaves one subscription whether the handler was attached once or not at
        ' all, so filtering is live again even when no product row was found.
        RemoveHandler ItemTextBox.TextChanged, AddressOf FilterProductList
        AddHandler ItemTextBox.TextChanged, AddressOf FilterProductList
        ' With AutoAddItem on nothing more happens; otherwise stock information is shown, but only
        ' for a product that was actually found.
        If My.Forms.DashboardForm.AutoAddItem = True Then
        Else
            If shouldByTsn = True Then
                ' ShowStockInfo runs with the form's shared sqlcon opened just before and closed
                ' just after. It receives the product Id twice, the MRP, the converted minimum
                ' price, the trimmed unit and a quantity of "1".
                sqlcon.Open()
                ShowStockInfo(prevproid, "PRODUCTMASTR", prevproid, mrp, minrateprice, Trim(UomComboBox.Text), "1")
                sqlcon.Close()
            End If
        End If
    End Sub
End Class
