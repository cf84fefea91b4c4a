' Adds products to the invoice and recomputes the bill's totals and tax breakdown. A click in the
' product grid adds the product in one of two ways. If the product has a serial number it is added
' at once with quantity 1. Otherwise QuantityDialog2 asks for a quantity first. Either way
' AddInvoiceItem reads the product's name, GST rates and unit from ProductMaster, checks stock,
' strips tax from tax-inclusive prices and then adds or merges a row in ParticularsTable. It then
' calls RefreshTaxTotals, which picks BuildTaxSummary or CalculateTotals by InvoiceKind and
' BillType; BuildTaxSummary rebuilds taxCalcDT and the total labels from ParticularsTable on each
' call.
Imports System.Data.SqlServerCe

Partial Public Class BillingForm2
    Inherits System.Windows.Forms.Form

    Friend billItemDT As DataTable
    Friend rowIndexVal As Integer
    Friend invoiceGstType As String
    ''' <summary>
    ''' Created with no columns, so the Type, GSTPercent, label and Amount columns must be added
    ''' before BuildTaxSummary fills it by position and by those names.
    ''' </summary>
    Dim taxCalcDT As New DataTable
    ''' <summary>
    ''' mainSubTotal and discountTotal are reset on each BuildTaxSummary call. AdditionalChargeTotal
    ''' is only read there and added to the bill total as it stands.
    ''' </summary>
    Dim mainSubTotal, discountTotal, AdditionalChargeTotal As Decimal
    ''' <summary>
    ''' Signed: negative when the total was rounded down, positive when rounded up.
    ''' </summary>
    Dim roundOff As Decimal
    Dim _igstAmount As Decimal
    Dim IsGSTType As Boolean

    Private Sub CartCellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles ItemsGrid.CellClick
        ' A negative RowIndex is a header click, which adds nothing.
        If e.RowIndex >= 0 Then
            ' The grid's current row index is used straight as an index into ProductsTable, so the
            ' two must list products in the same order.
            SelectedProductIndex = ItemsGrid.CurrentCell.RowIndex

            Try
                ' Any exception in this block, such as a bad row index or a missing column, is
                ' swallowed and the click falls through to the quantity dialog.
                If ProductsTable.Rows(SelectedProductIndex).Item("SerialNo").ToString() <> "" Then
                    Dim mrp As String = String.Empty

                    If ProductsTable.Rows(SelectedProductIndex).Item("MRP") IsNot DBNull.Value Then
                        mrp = ProductsTable.Rows(SelectedProductIndex).Item("MRP")
                    End If

                    ' Serial-numbered products are added one unit at a time and the handler
                    ' returns before any dialog opens.
                    AddInvoiceItem(ProductsTable.Rows(SelectedProductIndex).Item("Id"), ProductsTable.Rows(SelectedProductIndex).Item("SerialNo").ToString, "1", ProductsTable.Rows(SelectedProductIndex).Item("SalePrice"), mrp, False)

                    ItemsGrid.ClearSelection()

                    Exit Sub

                End If
            Catch ex As Exception

            End Try

            Dim prodMRP As New QuantityDialog2

            If prodMRP.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' The value read from DashboardForm.DocumentType is passed on as the quantity. It
                ' is cleared so a later click does not pick it up again.
                Dim itemMRP As String = My.Forms.DashboardForm.DocumentType
                My.Forms.DashboardForm.DocumentType = String.Empty
                Dim mrp As String = String.Empty

                ' Val gives 0 for empty or non-numeric text, so a blank or "abc" entry, as well as
                ' zero or negative amounts, adds nothing.
                If Val(itemMRP) <= 0 Then

                    ItemsGrid.ClearSelection()

                    Exit Sub
                End If

                If ProductsTable.Rows(SelectedProductIndex).Item("MRP") IsNot DBNull.Value Then
                    mrp = ProductsTable.Rows(SelectedProductIndex).Item("MRP")
                End If

                Try
                    ' No serial number is passed, so AddInvoiceItem may merge this quantity into a
                    ' matching row that already exists.
                    AddInvoiceItem(ProductsTable.Rows(SelectedProductIndex).Item("Id"), String.Empty, itemMRP, ProductsTable.Rows(SelectedProductIndex).Item("SalePrice"), mrp, False)
                Catch ex As Exception

                End Try

            End If

            ItemsGrid.ClearSelection()
        End If
    End Sub

    ''' <summary>
    ''' Quantities and prices travel as strings and are converted with Val or CDec where they are
    ''' used.
    ''' </summary>
    Private Sub AddInvoiceItem(ByVal itemId As String, ByVal serialNo As String, ByVal itemQty As String, ByVal salePrice As String, ByVal itemMRP As String, ByVal apparel As Boolean)
        ' Either Add or Update permission on "invoice" is enough to go on.
        If Not UserRights.IsAllowed("invoice", "Add") And Not UserRights.IsAllowed("invoice", "Update") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim itemName As String = String.Empty
        Dim itemUnit As String = String.Empty
        Dim itemCess As String = String.Empty
        Dim itemTaxes As String = String.Empty
        Dim itemRegDisc As String = String.Empty
        Dim itemLoyPts As String = String.Empty
        Dim itemAddInstruc As String = String.Empty
        Dim itemCGST As String = String.Empty
        Dim itemSGST As String = String.Empty
        Dim itemIGST As String = String.Empty
        Dim itemPrice As String = String.Empty

        ' The shared connection must be closed on entry, because Open fails on an already open
        ' connection. It is closed again right after the read.
        _connection.Open()

        Dim command As String = "Select ProductName, CGSTRate, SGSTRate, IGSTRate, UoM from ProductMaster where Id = @Id"
        Dim billItemCmd As New SqlCeCommand(command, _connection)

        billItemCmd.Parameters.AddWithValue("Id", itemId)

        Dim billItemDR As SqlCeDataReader = billItemCmd.ExecuteReader()

        ' If no product matches the Id, the name, rates and unit stay empty strings.
        If billItemDR.Read Then

            If billItemDR("ProductName") IsNot DBNull.Value Then
                itemName = billItemDR("ProductName").ToString
            End If

            If billItemDR("CGSTRate") IsNot DBNull.Value Then
                itemCGST = billItemDR("CGSTRate").ToString
            End If

            If billItemDR("SGSTRate") IsNot DBNull.Value Then
                itemSGST = billItemDR("SGSTRate").ToString
            End If

            If billItemDR("IGSTRate") IsNot DBNull.Value Then
                itemIGST = billItemDR("IGSTRate").ToString
            End If

            If billItemDR("UoM") IsNot DBNull.Value Then
                itemUnit = billItemDR("UoM").ToString
            End If
        End If

        billItemDR.Close()
        _connection.Close()
        ' Serial-tracked products always get a new row further down and are never merged.
        Dim productReturnSold As Boolean = BillingData.IsSerialTracked(itemId)
        ' The Product or Service type is looked up by product name here, while the Apparel and
        ' Footwear category below is looked up by Id.
        Dim itemType As String = BillingData.GetProductTypeByName(itemName)

        If Not My.Forms.DashboardForm.NegativeStockSaleAllowed = True Then
            If itemType <> "Service" Then
                ' Services skip the check. For example, a balance of 2 and a quantity of 3 gives
                ' -1, and the sale is refused.
                If Convert.ToDouble(BillingData.GetItemStockBalance(itemId)) - Val(itemQty) < 0 Then
                    MessageBox.Show("Negative stock sale not allowed!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    ItemSearchBox.Focus()
                    Exit Sub
                End If
            End If
        End If

        Dim itemType2 As String = BillingData.GetProductType(itemId)
        ' The price as passed in is kept before any tax is stripped and is stored as the row's
        ' last column.
        itemPrice = salePrice

        If salePrice <> String.Empty Then

            ' For Non GST and Bill of Supply invoices the price is never changed. Only the tax
            ' rates may be replaced for low-priced apparel or footwear.
            If InvoiceKind = "Non GST" OrElse InvoiceKind = "Bill of Supply" Then 'Non GST calc
                If itemType = "Product" Then
                    If itemType2 = "Apparel" Then
                        ' Applies only when a price limit is configured and the sale price is at
                        ' or below it. With a limit of 1000 and a rate of 5, an item at 999 gets
                        ' IGST 5 and CGST and SGST 2.5 each.
                        If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty AndAlso CDec(Val(salePrice)) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                            itemIGST = My.Forms.DashboardForm.ApparelTaxRate
                            ' CGST and SGST each take half the IGST rate, so 12 splits into 6 and
                            ' 6.
                            itemCGST = Math.Round((Val(itemIGST) / 2), 2)
                            itemSGST = itemCGST
                        End If
                    ElseIf itemType2 = "Footwear" Then
                        If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty AndAlso CDec(Val(salePrice)) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                            itemIGST = My.Forms.DashboardForm.FootwearTaxRate
                            itemCGST = Math.Round((Val(itemIGST) / 2), 2)
                            itemSGST = itemCGST
                        End If
                    End If
                End If

            Else
                ' Tax is stripped only when sale prices are entered with tax included. Otherwise
                ' the price is used as given.
                If Not My.Forms.DashboardForm.SalePriceExcludesTax Then 'inclusive calc if needed
                    If itemType = "Product" Then
                        If itemType2 = "Apparel" Then
                            If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty AndAlso CDec(Val(salePrice)) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                                itemIGST = My.Forms.DashboardForm.ApparelTaxRate
                                itemCGST = Math.Round((Val(itemIGST) / 2), 2)
                                itemSGST = itemCGST
                            End If
                        ElseIf itemType2 = "Footwear" Then
                            If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty AndAlso CDec(Val(salePrice)) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                                itemIGST = My.Forms.DashboardForm.FootwearTaxRate
                                itemCGST = Math.Round((Val(itemIGST) / 2), 2)
                                itemSGST = itemCGST
                            End If
                        End If
                    End If

                    If InvoiceKind <> "Bill of Supply" Then
                        If itemIGST <> "" Then

                            ' Only bill types 0 and 1 strip tax from the price. Other types only
                            ' reformat it.
                            If BillType = 1 OrElse BillType = 0 Then
                                'inclusive calc if needed
                                Dim igstPT As Decimal = CDec(itemIGST) / 100
                                igstPT = igstPT + 1
                                igstPT = CDec(Val(salePrice)) / igstPT
                                salePrice = AppUtilities.FormatAmount(CDec(Format(igstPT, "0.00")))
                            Else
                                salePrice = AppUtilities.FormatAmount(CDec(Val(salePrice)))
                            End If
                        Else
                            salePrice = AppUtilities.FormatAmount(CDec(Val(salePrice)))
                        End If
                    Else
                        salePrice = AppUtilities.FormatAmount(CDec(Val(salePrice)))
                    End If
                End If
            End If
        End If

        If serialNo <> "" Then
            If AppUtilities.IsPrintSerialEnabled(itemId) Then
                ' The serial number goes on a new line of the instruction text, after SerialLabel.
                itemAddInstruc = itemAddInstruc + Environment.NewLine + SerialLabel + serialNo
            End If
        End If

        ' itemCess is set to the price after any tax stripping and is stored in its own column.
        itemCess = salePrice

        ' The line total is the net price times the quantity. For example, 1000 × 2 gives "2000".
        itemRegDisc = CStr(CDec(Val(salePrice) * Val(itemQty)))

        ' Pads the total to two decimals: "12.5" becomes "12.50" here and "2000" becomes "2000.00"
        ' below. Values with more decimals are left as they are.
        If itemRegDisc.Contains(".") AndAlso itemRegDisc.Length = itemRegDisc.IndexOf(".") + 2 Then
            itemRegDisc = itemRegDisc + "0"
        End If

        If itemRegDisc.Contains(".") = False Then
            itemRegDisc = itemRegDisc + ".00"

        End If

        Dim rowIndex As Integer

        ' Both branches give Count + 1, so row numbers run 1, 2, 3 and so on in the order rows are
        ' added.
        If ParticularsTable.Rows.Count <= 0 Then
            rowIndex = 1
        Else
            rowIndex = ParticularsTable.Rows.Count + 1
        End If

        ' When the apparel flag is set, the item always gets its own row, even if a matching one
        ' exists.
        If apparel Then

            ParticularsTable.Rows.Add(rowIndex, CInt(itemId), itemName, itemUnit, itemQty, CDec(salePrice), itemRegDisc, itemCGST, itemSGST, itemIGST, itemTaxes, itemLoyPts, itemAddInstruc, serialNo, CDec(itemCess), CDec(Val(itemMRP)), CDec(itemPrice))
        ElseIf productReturnSold = False Then
            Dim foundInd As Integer = 0

            ' Looks for a row with the same item and the same net price. When none is found,
            ' FirstOrDefault gives Nothing and IndexOf returns -1, so a new row is added. A row
            ' with the same item but a different price is kept apart.
            foundInd = ParticularsTable.Rows.IndexOf(ParticularsTable.Select(String.Format("ItemId = {0} and SalePrice = {1}", itemId, salePrice)).FirstOrDefault)

            If foundInd < 0 Then
                ParticularsTable.Rows.Add(rowIndex, CInt(itemId), itemName, itemUnit, itemQty, CDec(salePrice), itemRegDisc, itemCGST, itemSGST, itemIGST, itemTaxes, itemLoyPts, itemAddInstruc, serialNo, CDec(itemCess), CDec(Val(itemMRP)), CDec(itemPrice))
            Else

                ' The new line total is added to the existing one. For example, 2000.00 plus
                ' 1000.00 gives "3000", which is padded to "3000.00" below.
                itemRegDisc = Val(itemRegDisc) + Val(ParticularsTable.Rows(foundInd).Item("TotalPrice"))

                If itemRegDisc.Contains(".") AndAlso itemRegDisc.Length = itemRegDisc.IndexOf(".") + 2 Then
                    itemRegDisc = itemRegDisc + "0"

                End If

                If itemRegDisc.Contains(".") = False Then
                    itemRegDisc = itemRegDisc + ".00"

                End If

                ' Quantities are summed. A sum with one or two decimals is padded to three ("1.5"
                ' becomes "1.500", "2.25" becomes "2.250"), while whole numbers such as "3" stay
                ' as they are.
                itemQty = Val(itemQty) + Val(ParticularsTable.Rows(foundInd).Item("Qty"))
                If itemQty.Contains(".") Then
                    ' Once this branch pads the value, the one-decimal check below no longer
                    ' matches, so only one of the two paddings applies.
                    If itemQty.Length = itemQty.IndexOf(".") + 3 Then
                        itemQty = itemQty + "0"
                    End If

                    If itemQty.Length = itemQty.IndexOf(".") + 2 Then
                        itemQty = itemQty + "00"
                    End If
                End If

                ParticularsTable.Rows(foundInd).Item("Qty") = itemQty
                ParticularsTable.Rows(foundInd).Item("TotalPrice") = itemRegDisc
            End If

        Else

            ParticularsTable.Rows.Add(rowIndex, CInt(itemId), itemName, itemUnit, itemQty, CDec(salePrice), itemRegDisc, itemCGST, itemSGST, itemIGST, itemTaxes, itemLoyPts, itemAddInstruc, serialNo, CDec(itemCess), CDec(Val(itemMRP)), CDec(itemPrice))

        End If
        ParticularsGrid.DataSource = ParticularsTable
        ParticularsGrid.ClearSelection()
        ' Scrolls to the newest row so the item just added is in view.
        ParticularsGrid.FirstDisplayedScrollingRowIndex = ParticularsGrid.RowCount - 1

        ' Totals are recomputed after every add or merge, so the labels always reflect the full
        ' ParticularsTable.
        RefreshTaxTotals()

        ItemSearchBox.Focus()
    End Sub

    Private Sub RefreshTaxTotals()
        If InvoiceKind = "Non GST" OrElse InvoiceKind = "Bill of Supply" Then
            CalculateTotals()
        End If


        If InvoiceKind = "GST" Then
            ' Only GST invoices of bill type 0 or 1 get the tax breakdown. Other bill types and
            ' the Non GST kinds use the plain calculation, and any other InvoiceKind refreshes
            ' no totals.
            If BillType = 1 OrElse BillType = 0 Then

                BuildTaxSummary()
            Else
                CalculateTotals()
            End If
        End If

        ' The suggestion search runs only when the e-way bill option is on, after the totals are
        ' recomputed.
        If Defaults.ShowEwayBill = True Then
            StartSuggestionSearch()
        End If

    End Sub

    ''' <summary>
    ''' Recomputes everything from ParticularsTable on each call, so each item is taxed on its
    ''' current TotalPrice and no earlier result carries over.
    ''' </summary>
    Private Sub BuildTaxSummary()

        _cgstAmount = 0
        _igstAmount = 0
        _sgstAmount = 0
        roundOff = 0
        discountTotal = 0
        ' Clear removes the rows but keeps the columns that later Rows.Add calls depend on.
        taxCalcDT.Clear()

        Dim rowCount As Integer = 0
        ' Set to False when the summary already holds a row for this item's rate. It is set back
        ' to True after each item so the next item starts fresh.
        Dim addCGST As Boolean = True
        mainSubTotal = 0
        Dim itemTotal As Decimal

        For Each row As DataRow In ParticularsTable.Rows

            ' The subtotal is the sum of the line totals before tax.
            mainSubTotal += CDec(row.Item("TotalPrice").ToString)


            ' When _firstLoad is set, tax is split into CGST and SGST. Otherwise the whole tax is
            ' IGST.
            If _firstLoad Then

                Dim cgst As String = row.Item("CGSTRate").ToString

                Dim sgst As String = row.Item("SGSTRate").ToString

                If taxCalcDT.Rows.Count > 0 Then

                    For Each miniRow As DataRow In taxCalcDT.Rows

                        ' A match on either the CGST rate or the SGST rate makes the item merge
                        ' into existing rows instead of adding new ones.
                        If cgst = miniRow("GSTPercent").ToString And miniRow("Type").ToString = "CGST" Then
                            addCGST = False
                        End If

                        If sgst = miniRow("GSTPercent").ToString And miniRow("Type").ToString = "SGST" Then
                            addCGST = False
                        End If
                    Next

                    If addCGST = False Then

                        For Each mRow As DataRow In taxCalcDT.Rows
                            If cgst = mRow("GSTPercent").ToString And mRow("Type").ToString = "CGST" Then
                                rowCount = taxCalcDT.Rows.IndexOf(mRow)
                                ' The stored amount is a formatted string that is read back as
                                ' Decimal, so each merge adds to the rounded running figure. For
                                ' example, a 9% CGST row at 90.00 plus a 500.00 line (45.00)
                                ' becomes 135.00.
                                Dim taxAmount As Decimal = taxCalcDT.Rows(rowCount).Item("Amount")
                                Dim CGSTtotal As Decimal = ((CDec(row("TotalPrice").ToString) * CDec(cgst)) / 100)
                                ' The form-level CGST total adds up the unrounded per-item tax,
                                ' while the table row keeps a rounded running sum.
                                _cgstAmount += CGSTtotal

                                CGSTtotal = CGSTtotal + taxAmount
                                taxCalcDT.Rows(rowCount).Item("Amount") = Format(CGSTtotal, "0.00")
                            End If

                            If sgst = mRow("GSTPercent").ToString And mRow("Type").ToString = "SGST" Then
                                rowCount = taxCalcDT.Rows.IndexOf(mRow)
                                Dim taxAmount As Decimal = taxCalcDT.Rows(rowCount).Item("Amount")
                                Dim SGSTtotal As Decimal = ((CDec(row("TotalPrice").ToString) * CDec(sgst)) / 100)
                                _sgstAmount += SGSTtotal

                                SGSTtotal = SGSTtotal + taxAmount
                                taxCalcDT.Rows(rowCount).Item("Amount") = Format(SGSTtotal, "0.00")
                            End If

                        Next
                    Else
                        ' No row exists for these rates yet, so a CGST row and an SGST row are
                        ' added for this item.
                        Dim cgstTotal As Decimal = ((CDec(row("TotalPrice").ToString) * CDec(cgst)) / 100)
                        taxCalcDT.Rows.Add("CGST", cgst, "Add CGST (" + cgst + "%)", Format(cgstTotal, "0.00"))
                        _cgstAmount += cgstTotal

                        Dim sgstTotal As Decimal = ((CDec(row("TotalPrice").ToString) * CDec(sgst)) / 100)
                        taxCalcDT.Rows.Add("SGST", sgst, "Add SGST (" + sgst + "%)", Format(sgstTotal, "0.00"))
                        _sgstAmount += sgstTotal
                    End If

                    ' Reset so the next item is checked against the summary again.
                    addCGST = True
                Else
                    Dim cgstTotal As Decimal = ((CDec(row("TotalPrice").ToString) * CDec(cgst)) / 100)
                    taxCalcDT.Rows.Add("CGST", cgst, "Add CGST (" + cgst + "%)", Format(cgstTotal, "0.00"))
                    _cgstAmount += cgstTotal

                    Dim sgstTotal As Decimal = ((CDec(row("TotalPrice").ToString) * CDec(sgst)) / 100)
                    taxCalcDT.Rows.Add("SGST", sgst, "Add SGST (" + sgst + "%)", Format(sgstTotal, "0.00"))
                    _sgstAmount += sgstTotal
                End If
            Else

                ' Without the CGST/SGST split, each item's whole tax is grouped by its IGST rate.
                Dim igst As String = row.Item("IGSTRate").ToString

                If taxCalcDT.Rows.Count > 0 Then
                    For Each miniRow As DataRow In taxCalcDT.Rows
                        If igst = miniRow("GSTPercent").ToString And miniRow("Type").ToString = "IGST" Then
                            addCGST = False
                        End If
                    Next

                    If addCGST = False Then
                        For Each mRow As DataRow In taxCalcDT.Rows
                            If igst = mRow("GSTPercent").ToString And mRow("Type").ToString = "IGST" Then
                                rowCount = taxCalcDT.Rows.IndexOf(mRow)
                                Dim taxAmount As Decimal = taxCalcDT.Rows(rowCount).Item("Amount")
                                Dim IGSTtotal As Decimal = ((CDec(row.Item("TotalPrice").ToString) * CDec(igst)) / 100)
                                _igstAmount += IGSTtotal

                                IGSTtotal = IGSTtotal + taxAmount
                                taxCalcDT.Rows(rowCount).Item("Amount") = Format(IGSTtotal, "0.00")
                            End If
                        Next
                    Else

                        Dim igstTotal As Decimal = ((CDec(row.Item("TotalPrice").ToString) * CDec(igst)) / 100)

                        taxCalcDT.Rows.Add("IGST", igst, "Add IGST (" + igst + "%)", Format(igstTotal, "0.00"))
                        _igstAmount += igstTotal
                    End If

                    addCGST = True
                Else

                    Dim igstTotal As Decimal = ((CDec(row.Item("TotalPrice").ToString) * CDec(igst)) / 100)
                    taxCalcDT.Rows.Add("IGST", igst, "Add IGST (" + igst + "%)", Format(igstTotal, "0.00"))
                    _igstAmount += igstTotal
                End If
            End If
        Next

        ' ToTable makes a sorted copy that replaces taxCalcDT. The SUBTOTAL, ROUND OFF, DISCOUNT
        ' and TOTAL rows are added afterwards, so they are placed by insertion order, not by this
        ' sort.
        taxCalcDT.DefaultView.Sort = "GSTPercent ASC"

        taxCalcDT = taxCalcDT.DefaultView.ToTable()

        ' Each tax total is rounded to two places before it is added. For example, 1000 + 90 + 90
        ' + 0 gives 1180.
        itemTotal = mainSubTotal + Decimal.Round(_cgstAmount, 2) + Decimal.Round(_sgstAmount, 2) + Decimal.Round(_igstAmount, 2)

        ' A positive discount box value replaces the zero set at the start. Anything else leaves
        ' no discount.
        If Val(DiscountAmountBox.Text) > 0 Then
            discountTotal = Val(DiscountAmountBox.Text)
        End If
        itemTotal = itemTotal - discountTotal
        itemTotal = itemTotal + AdditionalChargeTotal

        itemTotal = Decimal.Round(itemTotal, 2)

        If My.Forms.DashboardForm.RoundOffTotalBillAmount = True Then
            ' Decimal.Round rounds half to even, so 1180.50 becomes 1180 and 1181.50 becomes 1182.
            Dim totRound As Int64 = Convert.ToInt64(Decimal.Round(itemTotal, 0))
            If CDec(totRound) = itemTotal Then
                GrandTotal = itemTotal

            Else
                ' For example, 1180.40 rounds to 1180. This adds a "Round Off (-)" row of 0.40 and
                ' sets roundOff to -0.40. A total of 1180.60 instead rounds to 1181 with a "(+)"
                ' row of 0.40.
                If CDec(totRound) < itemTotal Then
                    taxCalcDT.Rows.Add("ROUND OFF", "", "Round Off (-)", Format(itemTotal - CDec(totRound), "0.00"))
                    roundOff = (itemTotal - CDec(totRound)) * -1
                End If

                If CDec(totRound) > itemTotal Then
                    taxCalcDT.Rows.Add("ROUND OFF", "", "Round Off (+)", Format(CDec(totRound) - itemTotal, "0.00"))
                    roundOff = CDec(totRound) - itemTotal
                End If

                GrandTotal = CDec(totRound)
            End If
        Else

            GrandTotal = itemTotal
        End If

        Dim dr1 = taxCalcDT.NewRow

        dr1(0) = "SUBTOTAL"
        dr1(1) = ""
        dr1(2) = "Sub Total"
        dr1(3) = Format(mainSubTotal, "0.00")
        ' The subtotal row is put at index 0, so it comes before the tax rows. Discount and total
        ' are appended after any round-off row.
        taxCalcDT.Rows.InsertAt(dr1, 0)

        If discountTotal > 0 Then
            taxCalcDT.Rows.Add("DISCOUNT", "", "Discount (-)", Format(discountTotal, "0.00"))
        End If

        taxCalcDT.Rows.Add("TOTAL", "", "TOTAL AMOUNT", Format(GrandTotal, "0.00"))


        ' en-IN formatting groups digits in the Indian style, so 123456.5 shows as "1,23,456.50".
        TotalAmountLabel.Text = GrandTotal.ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN"))
        CgstAmountLabel.Text = _cgstAmount.ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN"))
        SgstAmountLabel.Text = _sgstAmount.ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN"))
        RoundOffAmountLabel.Text = roundOff.ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN"))

        Dim qty As String = String.Empty
        Dim sprice As String = String.Empty
        Dim mprice As String = String.Empty
        Dim DiffAmount As Decimal = 0
        Dim grandTotalSavings As Decimal = 0
        Dim itemIGSTRate As Decimal = 0

        ' Savings are counted only for rows with a non-empty MRP above zero.
        If My.Forms.DashboardForm.ShowMrpSavings = True Then
            For Each rRow As DataRow In ParticularsTable.Rows
                If rRow.Item("MRP") IsNot DBNull.Value Then
                    If rRow.Item("MRP").ToString <> "" Then
                        mprice = rRow.Item("MRP").ToString
                        sprice = rRow.Item("SalePrice").ToString
                        itemIGSTRate = 0
                        If rRow.Item("IGSTRate").ToString <> "" Then
                            itemIGSTRate = Val(rRow.Item("IGSTRate").ToString)
                        End If

                        If itemIGSTRate > 0 Then
                            ' The sale price has its IGST-rate tax added back, rounded to two
                            ' places, before it is compared with MRP. For example, 1000 at 18%
                            ' becomes 1180.
                            itemIGSTRate = (Val(sprice) * Convert.ToDouble(itemIGSTRate)) / 100
                            sprice = CDbl(sprice) + Convert.ToDouble(Math.Round(itemIGSTRate, 2))
                        End If

                        If Val(mprice) > 0 Then
                            qty = rRow.Item("Qty").ToString
                            DiffAmount = Val(mprice) - Val(sprice)
                            ' Only a positive gap counts, multiplied by the quantity. For example,
                            ' an MRP of 1200 against 1180 with a quantity of 2 adds 40.
                            If DiffAmount > 0 Then
                                DiffAmount = DiffAmount * Val(qty)
                                grandTotalSavings = grandTotalSavings + DiffAmount
                            End If

                        End If
                    End If
                End If
            Next
        End If

        ' The bill discount counts as savings too, and the result shown is never below zero.
        grandTotalSavings = grandTotalSavings + discountTotal
        If grandTotalSavings < 0 Then
            grandTotalSavings = 0
        End If

        DiscountAmountLabel.Text = grandTotalSavings.ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN"))

    End Sub

End Class
