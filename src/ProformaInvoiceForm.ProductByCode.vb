' Fills the proforma invoice's item entry fields from one product found by its product code,
' typically a scanned barcode. LoadProductByCode reads the first active, non-deleted, non-internal
' ProductMaster row and fills the name, unit list, MRP and discount fields. It picks a sale price
' by PriceCategory, can override prices from the product price list, and strips GST from
' tax-inclusive prices. It then computes the line total and passes the result to ShowStockInfo.
' Event handlers on the item and unit controls are detached during the fill so that programmatic
' changes do not trigger product filtering or quantity reprocessing.
Imports System.Data.SqlServerCe

Imports System.Data.SqlClient

Imports System.Drawing.Printing

Imports CefSharp

Partial Public Class ProformaInvoiceForm
    Inherits System.Windows.Forms.Form


    Private ListeningPageNumber As Boolean

    Private RepostOnKeyChange As Boolean

    Private PrevMinPrice As String

    Private blnAutoLoading As Boolean

#Region "Populate Product Details by typing in the ProductCode"

    ''' <summary>
    ''' An empty code returns at once without touching any field or flag.
    ''' </summary>
    Friend Sub LoadProductByCode(ByVal barcode As String)

        If Not barcode = "" Then

            ' Both flags are set to True when a lookup starts, and this method never resets them.
            blnAutoLoading = True
            RepostOnKeyChange = True

            ' FilterProductList is detached so that filling in the product name does not start a
            ' product search. It is attached again once the lookup ends, also when it fails.
            RemoveHandler ItemTextBox.TextChanged, AddressOf FilterProductList

            ' Old item values are cleared first, so a code with no matching row leaves the entry
            ' fields empty.
            ClearItemFields()

            Dim MRP As String = String.Empty
            Dim MinSalePrice As String = String.Empty
            Dim discount As String = String.Empty
            Dim secunit As String = String.Empty

            sqlcon.Open()
            Dim reader As SqlCeDataReader = Nothing
            Try
                ' Only the first row is read, so if several active products share a code,
                ' whichever the database returns first wins.
                Dim strSQL As String = "Select Id, ProductName, SalePrice, SalePrice2, " &
                    "SalePrice3, MinSalePrice, MRP, UoM, SaleDiscount, Description, CessRate, IGSTRate, " &
                    "SecondUnit, DefSalesUnit from ProductMaster where InternalProduct = 0 and " &
                    "ProductCode = @ProductCode and Deleted = 0 and Status = 1"

                Dim command As New SqlCeCommand(strSQL, sqlcon)
                command.Parameters.AddWithValue("ProductCode", barcode)

                reader = command.ExecuteReader()

                If reader.Read Then

                    ' From here on barcode holds the product Id, not the typed code, so the price
                    ' list, product type and stock calls all receive the Id.
                    barcode = reader("Id").ToString()

                    If Not reader("ProductName") Is DBNull.Value Then
                        ItemTextBox.Text = reader("ProductName").ToString
                    End If

                    ' ProcessQuantityChange is detached while the unit list is cleared and
                    ' refilled, so these programmatic changes do not run it. It is attached again
                    ' right after.
                    RemoveHandler UomComboBox.SelectedIndexChanged, AddressOf ProcessQuantityChange

                    ' With ShowLogo set, the combo is rebuilt with the base UoM and the optional
                    ' SecondUnit. The default sales unit is only remembered here and applied after
                    ' the reader is closed.
                    If Defaults.ShowLogo Then

                        UomComboBox.DataSource = Nothing
                        UomComboBox.Items.Clear()

                        If Not reader("UoM") Is DBNull.Value Then
                            UomComboBox.Items.Add(reader("UoM").ToString())
                            UomComboBox.Text = reader("UoM").ToString()
                        End If

                        If Not reader("SecondUnit") Is DBNull.Value Then
                            UomComboBox.Items.Add(reader("SecondUnit").ToString())
                        End If

                        If Not reader("DefSalesUnit") Is DBNull.Value Then
                            secunit = reader("DefSalesUnit").ToString()
                        End If

                        ListeningPageNumber = False


                    Else

                        If Not reader("UoM") Is DBNull.Value Then
                            UomComboBox.Text = reader("UoM").ToString()
                        Else
                            UomComboBox.Text = ""
                        End If

                        ListeningPageNumber = False
                    End If

                    AddHandler UomComboBox.SelectedIndexChanged, AddressOf ProcessQuantityChange

                    ' Whole-number MRPs lose their decimals. For example, "250.00" gives Val 250
                    ' and CInt 250, so "250" is shown. "99.50" gives 99.5 against 100, so it stays
                    ' as "99.50". The price list may replace this value further down.
                    If Not reader("MRP") Is DBNull.Value Then
                        MRP = reader("MRP").ToString()

                        If MRP <> String.Empty Then
                            If Val(MRP) = CInt(MRP) Then
                                MrpTextBox.Text = CStr(CInt(MRP))
                            Else
                                MrpTextBox.Text = MRP
                            End If
                        Else
                            MrpTextBox.Text = MRP
                        End If

                    End If

                    If Not reader("MinSalePrice") Is DBNull.Value Then
                        MinSalePrice = reader("MinSalePrice").ToString
                        ' The raw minimum price is stored here, but it is overwritten at the end
                        ' with the formatted, possibly ex-tax value.
                        PrevMinPrice = MinSalePrice
                    End If

                    Dim SalePrice = String.Empty

                    ' PriceCategory 0, 1 and 2 select SalePrice, SalePrice2 and SalePrice3. Any
                    ' other value falls back to SalePrice.
                    Select Case PriceCategory

                        Case 0
                            If Not reader("SalePrice") Is DBNull.Value Then
                                SalePrice = reader("SalePrice").ToString
                            End If
                        Case 1
                            If Not reader("SalePrice2") Is DBNull.Value Then
                                SalePrice = reader("SalePrice2").ToString
                            End If
                        Case 2
                            If Not reader("SalePrice3") Is DBNull.Value Then
                                SalePrice = reader("SalePrice3").ToString
                            End If
                        Case Else
                            If Not reader("SalePrice") Is DBNull.Value Then
                                SalePrice = reader("SalePrice").ToString
                            End If
                    End Select

                    Dim GroupData() As String

                    ' Price list entries are laid out as MRP, minimum price, then sale prices for
                    ' categories 0 to 2 at indexes 2 to 4. They override the database values only
                    ' when index 2 is non-empty, and then an empty MRP or minimum price clears the
                    ' master value instead of keeping it.
                    If My.Forms.DashboardForm.UseProductPriceList Then
                        GroupData = BillingData.GetProductPrices(barcode)

                        If Not GroupData(2) = String.Empty Then

                            If Not GroupData(0) = String.Empty Then
                                MRP = GroupData(0)
                            Else
                                MRP = String.Empty
                            End If

                            If Not GroupData(1) = String.Empty Then
                                MinSalePrice = GroupData(1)
                            Else
                                MinSalePrice = String.Empty
                            End If

                            Select Case PriceCategory
                                Case 0
                                    SalePrice = GroupData(2)
                                Case 1
                                    SalePrice = GroupData(3)
                                Case 2
                                    SalePrice = GroupData(4)
                                Case Else
                                    SalePrice = GroupData(2)
                            End Select

                        End If

                    End If

                    ' The MRP box is written again so that a value taken from the price list is
                    ' shown with the same whole-number trimming.
                    If MRP <> String.Empty Then
                        If Val(MRP) = CInt(MRP) Then
                            MrpTextBox.Text = CStr(CInt(MRP))
                        Else
                            MrpTextBox.Text = MRP
                        End If
                    Else
                        MrpTextBox.Text = MRP
                    End If

                    ' UoM holds the product type compared with "Apparel" and "Footwear", while
                    ' PType is looked up by name and compared with "Product".
                    Dim UoM = BillingData.GetProductType(barcode)
                    Dim PType = BillingData.GetProductTypeByName(ItemTextBox.Text)

                    If SalePrice <> String.Empty Then

                        ' For "Non GST" and "Bill of Supply" invoices the stored price is shown as
                        ' is, with no tax removed.
                        If TypeComboBox.SelectedItem.ToString() = "Non GST" OrElse TypeComboBox.SelectedItem.ToString = "Bill of Supply" Then
                            SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(Val(SalePrice)))
                        Else

                            If My.Forms.DashboardForm.SalePriceExcludesTax Then

                                SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(Val(SalePrice)))

                                ' Element 2 of the tax rates is kept in discount, and it ends up
                                ' in ItemTaxComboBox for GST invoices.
                                discount = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString())(2)

                            Else

                                Dim gstrate = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString())(2)

                                If PType = "Product" Then

                                    ' For apparel and footwear, a configured price limit swaps in
                                    ' the category tax rate when the tax-inclusive price is at or
                                    ' below that limit. With no limit set, the product's own rate
                                    ' stays.
                                    If UoM = "Apparel" Then

                                        If Not My.Forms.DashboardForm.ApparelPriceLimit = String.Empty AndAlso CDbl(CDec(Val(SalePrice))) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                            gstrate = My.Forms.DashboardForm.ApparelTaxRate

                                        End If

                                    ElseIf UoM = "Footwear" Then

                                        If Not My.Forms.DashboardForm.FootwearPriceLimit = String.Empty Then

                                            If CDbl(CDec(Val(SalePrice))) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                                gstrate = My.Forms.DashboardForm.FootwearTaxRate

                                            End If
                                        End If

                                    End If

                                End If

                                ' The rate is recorded before removing tax, so the tax box shows
                                ' the rate actually used, including any apparel or footwear
                                ' override.
                                discount = gstrate

                                If Not gstrate = "" Then

                                    ' The tax-inclusive price is divided by one plus the rate. For
                                    ' example, rate "18" and price 118 give a divisor of 1.18 and
                                    ' a result of 100.00.
                                    Dim price As Decimal = CDec(gstrate) / 100

                                    price += 1

                                    price = CDec(Val(SalePrice)) / price

                                    SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(Format(price, "0.00")))

                                Else

                                    ' An empty rate means no tax can be removed, so the stored
                                    ' price is shown unchanged.
                                    SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(Val(SalePrice)))
                                End If

                            End If

                        End If

                    End If

                    ' The minimum price goes through the same tax handling as the sale price, with
                    ' the slab check made on the minimum price itself. Unlike the sale price path,
                    ' it does not change discount.
                    If Not MinSalePrice = String.Empty Then

                        If TypeComboBox.SelectedItem.ToString() = "Non GST" OrElse TypeComboBox.SelectedItem.ToString = "Bill of Supply" Then

                            MinSalePrice = AppUtilities.FormatAmount(CDec(Val(MinSalePrice)))

                        Else

                            If My.Forms.DashboardForm.SalePriceExcludesTax Then

                                MinSalePrice = AppUtilities.FormatAmount(CDec(Val(MinSalePrice)))


                            Else

                                Dim gstrate = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString())(2)

                                If PType = "Product" Then

                                    If UoM = "Apparel" Then

                                        If Not My.Forms.DashboardForm.ApparelPriceLimit = String.Empty AndAlso CDbl(CDec(Val(MinSalePrice))) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                            gstrate = My.Forms.DashboardForm.ApparelTaxRate

                                        End If

                                    ElseIf UoM = "Footwear" Then

                                        If Not My.Forms.DashboardForm.FootwearPriceLimit = String.Empty Then

                                            If CDbl(CDec(Val(MinSalePrice))) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                                gstrate = My.Forms.DashboardForm.FootwearTaxRate

                                            End If
                                        End If

                                    End If
                                End If

                                If Not gstrate = "" Then

                                    Dim price As Decimal = CDec(gstrate) / 100

                                    price += 1

                                    price = CDec(Val(MinSalePrice)) / price

                                    MinSalePrice = AppUtilities.FormatAmount(CDec(Format(price, "0.00")))

                                Else

                                    MinSalePrice = AppUtilities.FormatAmount(CDec(Val(MinSalePrice)))
                                End If
                            End If

                        End If

                    End If

                    ' PrevMinPrice ends up in the same form as the displayed prices: formatted
                    ' and, where applicable, without tax.
                    PrevMinPrice = MinSalePrice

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

                    ' An empty quantity defaults to 1 so that a scan produces a line total
                    ' straight away.
                    If Trim(QuantityTextBox.Text) = "" Then
                        QuantityTextBox.Text = "1"
                    End If

                    Dim totalamount As Decimal = 0

                    ' A zero or negative quantity gives a zero total instead of a negative amount.
                    If Val(QuantityTextBox.Text) <= 0 Then
                        TotalPriceTextBox.Text = AppUtilities.FormatAmount(totalamount)
                    Else

                        ' The total is quantity times the ex-tax sale price, less a percentage
                        ' discount. For example, 2 × 100 with 10 gives 200 − 20 = 180.
                        totalamount = CDec(Val(QuantityTextBox.Text) * Val(SalePriceTextBox.Text))
                        Dim disc As Decimal = 0

                        If Val(ProductDiscountTextBox.Text) > 0 Then
                            disc = CDec(CDbl(totalamount) * Val(ProductDiscountTextBox.Text) / 100)

                        End If

                        totalamount = totalamount - disc

                        TotalPriceTextBox.Text = AppUtilities.FormatAmount(Decimal.Round(totalamount, 2))

                        TotalPriceTextBox.Text = AppUtilities.FormatAmount(totalamount)

                    End If

                    ' Cess is filled only when cess is enabled and the invoice type is "GST". A
                    ' null CessRate leaves the combo as ClearItemFields left it.
                    If My.Forms.DashboardForm.GstCessEnabled Then

                        If TypeComboBox.SelectedItem.ToString = "GST" Then

                            If Not reader("CessRate") Is DBNull.Value Then
                                CessComboBox.Text = CStr(Val(reader("CessRate")))
                            End If

                        End If

                    End If

                    If TypeComboBox.SelectedItem.ToString = "GST" Then
                        ' If no sale price was found, discount is still empty and Val gives 0, so
                        ' a zero rate is shown.
                        ItemTaxComboBox.Text = AppUtilities.FormatAmount(CDec(Val(discount)))
                    End If

                    ' Focus moves to quantity and the code box is emptied, ready for the next
                    ' scan.
                    QuantityTextBox.Focus()

                    CodeTextBox.Text = ""


                    ' The stock panel gets the product Id together with the final MRP and minimum
                    ' price, which may come from the price list and have tax removed.
                    ShowStockInfo(barcode, "PRODUCT MASTER", String.Empty, MRP, MinSalePrice, Trim(UomComboBox.Text), "1")


                End If

            Finally
                ' The reader is closed before the connection, and both happen even when the lookup
                ' throws.
                If reader IsNot Nothing Then reader.Close()

                sqlcon.Close()

                AddHandler ItemTextBox.TextChanged, AddressOf FilterProductList
            End Try

            ' The default sales unit is applied only after ProcessQuantityChange has been attached
            ' again, so selecting a matching unit here can run it.
            If Defaults.ShowLogo And Not secunit = String.Empty Then
                UomComboBox.Text = secunit
            End If

        End If

    End Sub

#End Region


End Class
