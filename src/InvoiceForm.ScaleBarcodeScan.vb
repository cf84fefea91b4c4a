' Turns a scanned scale-label EAN13 barcode into a filled-in invoice entry line and then adds it.
' The item code and weight are cut from the barcode at positions configured on the dashboard form.
' The matching active product is read from the SQL Server CE ProductMaster table, and its name,
' unit, price, discount, description, cess, tax and MRP are written into the entry controls.
' Prices are reduced to their tax-exclusive value where the bill type and settings call for it,
' and a discounted line total is computed. Change handlers on the item and unit controls are
' detached while the code writes to them, so the writes do not start suggestion filtering or a
' second item lookup.
Imports System.Data.SqlServerCe

Partial Public Class InvoiceForm
    Inherits Form

#Region "EAN13 Barcode Scan"
    ''' <summary>
    ''' Expects the full scanned barcode text and assumes TypeComboBox has a selected item, because
    ''' SelectedItem.ToString is read on most paths.
    ''' </summary>
    Friend Sub LoadItemFromScan(ByVal item As String)
        IsTabNavigating = True
        IsListSuppressed = True
        ' The suggestion filter is detached before ClearForm and the product-name write, so
        ' clearing or filling ItemTextBox does not run FilterProductSuggestions; it is attached
        ' again further down.
        RemoveHandler ItemTextBox.TextChanged, AddressOf FilterProductSuggestions
        ClearForm()
        Dim itemCode As String = String.Empty
        Dim quantity As String = String.Empty
        ' The stop position is exclusive, because the length is stop minus start. For example,
        ' with start 2 and stop 7, the scan "2100123012508" yields Substring(2, 5) = "00123".
        itemCode = item.Substring(Val(My.Forms.DashboardForm.ItemCodeStart), Val(My.Forms.DashboardForm.ItemCodeStop) - Val(My.Forms.DashboardForm.ItemCodeStart))
        ' Val and the assignment back to a String drop leading zeros, so "00123" becomes "123".
        ' That text is what the query compares against ProductCode.
        itemCode = Val(itemCode)
        ' The weight field is cut the same way as the item code. With start 7 and stop 12 on
        ' "2100123012508", this gives "01250".
        quantity = item.Substring(Val(My.Forms.DashboardForm.WeightStart), Val(My.Forms.DashboardForm.WeightStop) - Val(My.Forms.DashboardForm.WeightStart))
        ' The weight digits are read as grams and turned into a decimal quantity: Val("01250") /
        ' 1000 = 1.25, stored as the text "1.25".
        quantity = Val(quantity) / 1000
        Dim strSalePrice As String = String.Empty
        Dim strPrice As String = String.Empty
        Dim strPrice2 As String = String.Empty
        Dim strMRP As String = String.Empty
        Dim strPrice3 As String = String.Empty
        Dim tax As String = String.Empty
        Dim ProductCMD As String = String.Empty

        ' Only rows with Type 'Product' and Status 1 can match; a code that matches no such row
        ' leaves the cleared form untouched.
        ProductCMD = "Select Id, ProductName, SalePrice, UoM, SaleDiscount, Description, MinSalePrice, MRP, SalePrice2, SalePrice3, CessRate, IgstRate, SecondUnit " &
             "from ProductMaster where Type = 'Product' and ProductCode = @ItemCode and Status = 1"
        ' The Using blocks dispose the reader, the command and the connection in reverse order,
        ' even if a conversion below throws.
        Using connection As New SqlCeConnection(_connectionString)
            Using cmd As New SqlCeCommand(ProductCMD, connection)
                cmd.Parameters.AddWithValue("ItemCode", itemCode)
                connection.Open()
                Using reader As SqlCeDataReader = cmd.ExecuteReader
                    ' Only the first returned row is used, so if several active products share a
                    ' ProductCode, the others are ignored.
                    If reader.Read Then
                        Dim productId As String = reader("Id").ToString
                        If reader("ProductName") IsNot DBNull.Value Then
                            ' The filter handler is detached again before the name is written.
                            ' RemoveHandler on a handler that is not attached does nothing, so
                            ' this pair keeps a single subscription.
                            RemoveHandler Me.ItemTextBox.TextChanged, AddressOf FilterProductSuggestions
                            ItemTextBox.Text = reader("ProductName").ToString
                            AddHandler Me.ItemTextBox.TextChanged, AddressOf FilterProductSuggestions
                        End If
                        ' ProcessItemLookup is detached while the unit list and text change, so
                        ' rebuilding the combo does not start another product lookup.
                        RemoveHandler Me.UomComboBox.SelectedIndexChanged, AddressOf ProcessItemLookup
                        ' When Defaults.ShowLogo is set, the unit combo is rebuilt from scratch
                        ' with the primary UoM selected and SecondUnit offered as a second choice.
                        ' Otherwise only its text is set, and an empty string is used when UoM is
                        ' null.
                        If Defaults.ShowLogo Then
                            UomComboBox.DataSource = Nothing
                            UomComboBox.Items.Clear()
                            If reader("UoM") IsNot DBNull.Value Then
                                UomComboBox.Items.Add(reader("UoM").ToString)
                                UomComboBox.Text = reader("UoM").ToString
                            End If
                            If reader("SecondUnit") IsNot DBNull.Value Then
                                UomComboBox.Items.Add(reader("SecondUnit").ToString)
                            End If
                            ' Both branches reset _firstUnitPricesSaved, so any prices saved for a
                            ' previously loaded item's first unit are treated as not saved for
                            ' this product.
                            _firstUnitPricesSaved = False
                        Else
                            If reader("UoM") IsNot DBNull.Value Then
                                Me.UomComboBox.Text = reader("UoM").ToString
                            Else
                                Me.UomComboBox.Text = ""
                            End If
                            _firstUnitPricesSaved = False
                        End If

                        AddHandler Me.UomComboBox.SelectedIndexChanged, AddressOf ProcessItemLookup
                        If strPrice2 = String.Empty Then
                            If reader("MRP") IsNot DBNull.Value Then
                                strMRP = reader("MRP").ToString
                            End If
                            ' MinSalePrice goes into strPrice and is kept at the end in
                            ' _lastMinSalePrice. It is converted to a tax-exclusive value under
                            ' the same rules as the sale price.
                            If reader("MinSalePrice") IsNot DBNull.Value Then
                                ' Non GST and Bill of Supply bills take the stored price as it is,
                                ' with no tax adjustment.
                                If Me.TypeComboBox.SelectedItem.ToString = "Non GST" Or Me.TypeComboBox.SelectedItem.ToString = "Bill of Supply" Then
                                    strPrice = AppUtilities.FormatAmount(CDec(reader("MinSalePrice")))
                                Else
                                    If My.Forms.DashboardForm.SalePriceExcludesTax Then
                                        strPrice = AppUtilities.FormatAmount(CDec(reader("MinSalePrice")))
                                    Else
                                        ' Element (2) of the product's tax rates is used as the
                                        ' tax percentage, and an empty string means no rate is
                                        ' known. With no rate, the stored price is kept unchanged.
                                        Dim val As String = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString)(2)
                                        If val <> "" Then
                                            ' This backs tax out of a tax-inclusive price: rate
                                            ' "18" gives 0.18 + 1 = 1.18, so a stored 118 becomes
                                            ' 118 / 1.18 = 100. It is formatted as "0.00" before
                                            ' FormatAmount, which rounds it to two decimals.
                                            Dim taxPercent As Decimal = CDec(val) / 100
                                            taxPercent = taxPercent + 1
                                            taxPercent = CDec(reader("MinSalePrice")) / taxPercent
                                            strPrice = AppUtilities.FormatAmount(CDec(Format(taxPercent, "0.00")))
                                        Else
                                            strPrice = AppUtilities.FormatAmount(CDec(reader("MinSalePrice")))
                                        End If
                                    End If
                                End If
                            End If
                            ' _priceCategory selects the price column: 0 reads SalePrice, 1 reads
                            ' SalePrice2, 2 reads SalePrice3, and any other value falls back to
                            ' SalePrice. Each column goes through the same tax rules as
                            ' MinSalePrice.
                            Select Case _priceCategory
                                Case 0
                                    If reader("SalePrice") IsNot DBNull.Value Then
                                        If Me.TypeComboBox.SelectedItem.ToString = "Non GST" Or Me.TypeComboBox.SelectedItem.ToString = "Bill of Supply" Then
                                            Me.SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(reader("SalePrice")))
                                        Else
                                            If My.Forms.DashboardForm.SalePriceExcludesTax Then
                                                Me.SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(reader("SalePrice")))
                                                ' When stored prices already exclude tax, the price
                                                ' is shown unchanged, but the rate is still read
                                                ' into tax so that ItemTaxBox can show it for GST
                                                ' bills.
                                                tax = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString)(2)
                                            Else
                                                Dim val As String = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString)(2)
                                                ' The rate is kept in tax whether or not it is
                                                ' empty; an empty rate later shows as a formatted
                                                ' zero in ItemTaxBox.
                                                tax = val
                                                If val <> "" Then
                                                    Dim taxPercent As Decimal = CDec(val) / 100
                                                    taxPercent = taxPercent + 1
                                                    taxPercent = CDec(reader("SalePrice")) / taxPercent
                                                    Me.SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(Format(taxPercent, "0.00")))
                                                Else
                                                    Me.SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(reader("SalePrice")))
                                                End If

                                            End If

                                        End If

                                    End If
                                Case 1
                                    If reader("SalePrice2") IsNot DBNull.Value Then
                                        If Me.TypeComboBox.SelectedItem.ToString = "Non GST" Or Me.TypeComboBox.SelectedItem.ToString = "Bill of Supply" Then
                                            Me.SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(reader("SalePrice2")))
                                        Else
                                            If My.Forms.DashboardForm.SalePriceExcludesTax Then
                                                Me.SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(reader("SalePrice2")))
                                                tax = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString)(2)
                                            Else
                                                Dim val As String = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString)(2)
                                                tax = val
                                                If val <> "" Then
                                                    Dim taxPercent As Decimal = CDec(val) / 100
                                                    taxPercent = taxPercent + 1
                                                    taxPercent = CDec(reader("SalePrice2")) / taxPercent
                                                    Me.SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(Format(taxPercent, "0.00")))
                                                Else
                                                    Me.SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(reader("SalePrice2")))
                                                End If
                                            End If
                                        End If
                                    Else
                                        ' If SalePrice2 is null on a GST bill, the rate is still
                                        ' fetched, so the tax box is filled even though
                                        ' SalePriceTextBox keeps its cleared value. Case 0 and
                                        ' Case Else leave tax empty when SalePrice is null.
                                        If Me.TypeComboBox.SelectedItem.ToString = "GST" Then
                                            tax = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString)(2)
                                        End If
                                    End If
                                Case 2
                                    If reader("SalePrice3") IsNot DBNull.Value Then
                                        If Me.TypeComboBox.SelectedItem.ToString = "Non GST" Or Me.TypeComboBox.SelectedItem.ToString = "Bill of Supply" Then
                                            Me.SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(reader("SalePrice3")))
                                        Else
                                            If My.Forms.DashboardForm.SalePriceExcludesTax Then
                                                Me.SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(reader("SalePrice3")))
                                                tax = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString)(2)
                                            Else
                                                Dim val As String = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString)(2)
                                                tax = val
                                                If val <> "" Then
                                                    Dim taxPercent As Decimal = CDec(val) / 100
                                                    taxPercent = taxPercent + 1
                                                    taxPercent = CDec(reader("SalePrice3")) / taxPercent
                                                    Me.SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(Format(taxPercent, "0.00")))
                                                Else
                                                    Me.SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(reader("SalePrice3")))
                                                End If
                                            End If
                                        End If
                                    Else
                                        ' This is the same fallback as for SalePrice2: a GST bill
                                        ' still gets its tax rate when SalePrice3 is null.
                                        If Me.TypeComboBox.SelectedItem.ToString = "GST" Then
                                            tax = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString)(2)
                                        End If
                                    End If
                                Case Else
                                    If reader("SalePrice") IsNot DBNull.Value Then
                                        If Me.TypeComboBox.SelectedItem.ToString = "Non GST" Or Me.TypeComboBox.SelectedItem.ToString = "Bill of Supply" Then
                                            Me.SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(reader("SalePrice")))
                                        Else
                                            If My.Forms.DashboardForm.SalePriceExcludesTax Then
                                                Me.SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(reader("SalePrice")))
                                                tax = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString)(2)
                                            Else
                                                Dim val As String = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString)(2)
                                                tax = val
                                                If val <> "" Then
                                                    Dim taxPercent As Decimal = CDec(val) / 100
                                                    taxPercent = taxPercent + 1
                                                    taxPercent = CDec(reader("SalePrice")) / taxPercent
                                                    Me.SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(Format(taxPercent, "0.00")))
                                                Else
                                                    Me.SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(reader("SalePrice")))
                                                End If
                                            End If

                                        End If

                                    End If
                            End Select
                        Else

                            If strPrice <> String.Empty Then
                                If Me.TypeComboBox.SelectedItem.ToString = "Non GST" Or Me.TypeComboBox.SelectedItem.ToString = "Bill of Supply" Then
                                    strPrice = AppUtilities.FormatAmount(CDec(strPrice))
                                Else
                                    If My.Forms.DashboardForm.SalePriceExcludesTax Then
                                        strPrice = AppUtilities.FormatAmount(CDec(strPrice))
                                    Else
                                        Dim val As String = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString)(2)
                                        If val <> "" Then
                                            Dim taxPercent As Decimal = CDec(val) / 100
                                            taxPercent = taxPercent + 1
                                            taxPercent = CDec(strPrice) / taxPercent
                                            strPrice = AppUtilities.FormatAmount(CDec(Format(taxPercent, "0.00")))
                                        Else
                                            strPrice = AppUtilities.FormatAmount(CDec(strPrice))
                                        End If

                                    End If
                                End If
                            End If
                            ' In this branch the sale price is taken from strPrice2 and goes
                            ' through the same three-way rule: bill type first, then whether
                            ' prices exclude tax, then whether a rate exists.
                            If Me.TypeComboBox.SelectedItem.ToString = "Non GST" Or Me.TypeComboBox.SelectedItem.ToString = "Bill of Supply" Then
                                Me.SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(strPrice2))
                            Else
                                If My.Forms.DashboardForm.SalePriceExcludesTax Then
                                    Me.SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(strPrice2))
                                    tax = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString)(2)
                                Else
                                    Dim val As String = BillingData.GetProductTaxRatesByName(reader("ProductName").ToString)(2)
                                    tax = val
                                    If val <> "" Then
                                        Dim taxPercent As Decimal = CDec(val) / 100
                                        taxPercent = taxPercent + 1
                                        taxPercent = CDec(strPrice2) / taxPercent
                                        Me.SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(Format(taxPercent, "0.00")))
                                    Else
                                        Me.SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(strPrice2))
                                    End If

                                End If


                            End If
                        End If


                        ' A null SaleDiscount clears the discount box rather than leaving an
                        ' earlier item's value in it.
                        If Not reader("SaleDiscount") Is DBNull.Value Then
                            ProductDiscountBox.Text = AppUtilities.FormatAmount(CDec(reader.Item("SaleDiscount")))
                        Else
                            ProductDiscountBox.Text = ""
                        End If
                        If Not reader("Description") Is DBNull.Value Then
                            ProductDescriptionBox.Text = reader.Item("Description").ToString
                        Else
                            ProductDescriptionBox.Text = ""
                        End If
                        ' The weight-derived quantity from the barcode fills QtyTextBox, and the
                        ' line total is computed from it below.
                        QtyTextBox.Text = quantity
                        Dim lineTotal As Decimal
                        lineTotal = 0
                        ' A zero or negative quantity, including text that Val cannot read, gives
                        ' a displayed total of zero, and discount is not applied.
                        If Val(QtyTextBox.Text) <= 0 Then
                            TotalPriceBox.Text = AppUtilities.FormatAmount(lineTotal)
                        Else
                            ' The gross amount is quantity times unit price. For example, 1.25 ×
                            ' 100 = 125.
                            lineTotal = Val(QtyTextBox.Text) * Val(SalePriceTextBox.Text)
                            Dim discountAmount As Decimal
                            discountAmount = 0
                            ' The discount is a percentage of the gross amount. With 10 it takes
                            ' 125 × 10 / 100 = 12.5 off, which leaves 112.5.
                            If Val(ProductDiscountBox.Text) > 0 Then
                                discountAmount = Convert.ToDouble(lineTotal) * Val(ProductDiscountBox.Text) / 100
                            End If
                            lineTotal = lineTotal - discountAmount
                            TotalPriceBox.Text = AppUtilities.FormatAmount(Decimal.Round(lineTotal, 2))
                            TotalPriceBox.Text = AppUtilities.FormatAmount(lineTotal)
                        End If

                        ' Cess is filled only when GST cess is enabled on the dashboard and the
                        ' bill type is GST; otherwise CessBox keeps its cleared value.
                        If My.Forms.DashboardForm.GstCessEnabled Then
                            If Me.TypeComboBox.SelectedItem.ToString = "GST" Then
                                If Not reader("CessRate") Is DBNull.Value Then
                                    CessBox.Text = Val(reader("CessRate"))
                                End If
                            End If

                        End If
                        ' The tax box is only written for GST bills. Val turns an empty tax string
                        ' into 0, so a product with no known rate shows a formatted zero.
                        If Me.TypeComboBox.SelectedItem.ToString = "GST" Then
                            Me.ItemTaxBox.Text = AppUtilities.FormatAmount(CDec(Val(tax)))
                        End If
                        ' Focus moves to the unit combo, so the user can change the unit before
                        ' anything else.
                        UomComboBox.Focus()
                        Me.CodeTextBox.Text = ""
                        ' The remove-then-add pair keeps exactly one FilterProductSuggestions
                        ' subscription, whichever earlier branch ran.
                        RemoveHandler Me.ItemTextBox.TextChanged, AddressOf FilterProductSuggestions
                        AddHandler Me.ItemTextBox.TextChanged, AddressOf FilterProductSuggestions
                        ' A whole-number MRP is shown without decimals: "250.00" gives Val 250 and
                        ' CInt 250, so "250" is shown. "249.50" gives 249.5, which is not equal to
                        ' CInt's 250, so it is shown as stored.
                        If strMRP <> String.Empty Then
                            If Val(strMRP) = CInt(strMRP) Then
                                Me.MrpTextBox.Text = CInt(strMRP)
                            Else
                                Me.MrpTextBox.Text = strMRP
                            End If
                        Else
                            Me.MrpTextBox.Text = strMRP
                        End If
                        ' The tax-adjusted minimum sale price and the add-row flag are set before
                        ' the programmatic Add click at the end of the method.
                        _lastMinSalePrice = strPrice
                        _forceAddRow = True
                    End If
                End Using
            End Using
        End Using
        ' This runs after the reader and connection are closed, whether or not a product row was
        ' found, so the filter handler always ends up attached once.
        RemoveHandler Me.ItemTextBox.TextChanged, AddressOf FilterProductSuggestions
        AddHandler Me.ItemTextBox.TextChanged, AddressOf FilterProductSuggestions
        ' _lastMrp ends as this product's MRP text, or empty when the row has no MRP or no product
        ' matched.
        _lastMrp = String.Empty
        _lastMrp = strMRP
        ' The Add button's Click is raised programmatically, whether or not a product row was
        ' read, so the scan is added without a manual click.
        AddButton.PerformClick()
    End Sub
#End Region

End Class
