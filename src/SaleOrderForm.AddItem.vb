' Adds a line to the sale order's item grid and keeps the tax inputs and grid columns in step with
' the client type. AddItemClicked checks rights, the product name, its active status and the
' required fields, then derives the stored unit and quantity, a discounted price, a display name
' and the tax rates. It then appends a row to ItemsTable or merges into a matching row, rebinds
' ItemsGrid, clears the inputs and resets the editing flags. ApplyTaxColumnLayout runs last, so
' every add also recalculates totals. RefreshItemsGrid repeats only the rebind and layout steps,
' leaving the inputs alone.
Partial Class SaleOrderForm
    Inherits Form

#Region "Item Billing Grid"

    Private Sub AddItemClicked(sender As Object, e As EventArgs) Handles AddButton.Click
        ' Either the Add or the Update right is enough; the item is refused only when both are
        ' missing.
        If UserRights.IsAllowed("sale_order", "Add") = False And UserRights.IsAllowed("sale_order", "Update") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' When the name is not found, both branches behave the same. They flag the product, show a
        ' message only if ConfirmActions is on, focus the item box and stop.
        If DatabaseChecks.ProductNameExists(Trim(ItemTextBox.Text)) = True Then ' Choose Item name from list 
            ProductErrorIcon.Visible = False
        ElseIf My.Forms.DashboardForm.AllowQuickProductAdd = True Then
            ProductErrorIcon.Visible = True
            If My.Forms.DashboardForm.ConfirmActions = True Then
                MessageBox.Show(String.Format("Invalid Product Name '{0}'!!", Trim(ItemTextBox.Text)), "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            ItemTextBox.Focus() : Exit Sub
        Else
            ProductErrorIcon.Visible = True
            If My.Forms.DashboardForm.ConfirmActions = True Then
                MessageBox.Show(String.Format("Invalid Product Name '{0}'!!", Trim(ItemTextBox.Text)), "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            ItemTextBox.Focus() : Exit Sub
        End If

        If DatabaseChecks.IsActiveProductName(Trim(ItemTextBox.Text)) = True Then
            ' Item is enabled/active
        Else
            ' A disabled product always shows its message, whatever ConfirmActions is set to.
            MessageBox.Show(String.Format("Oops!! Item name '{0}' has been disabled by you. Please enable this item before using.", Trim(ItemTextBox.Text)), "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        Dim pName As String = Trim(ItemTextBox.Text)
        Dim pUOM As String = Trim(UomBox.Text)
        Dim pQty As String = Trim(QuantityTextBox.Text)
        Dim pRate As String = Trim(SalePriceTextBox.Text)
        Dim pDisc As String = Trim(ProductDiscountTextBox.Text)
        Dim pTotal As String = Trim(TotalPriceTextBox.Text)
        Dim pDesc As String = Trim(ProductDescriptionTextBox.Text)
        Dim itemName As String = String.Empty
        Dim strPrice As String = String.Empty
        Dim pMRP As String = Trim(MrpTextBox.Text)
        Dim pCess As String = Trim(CessBox.Text)
        ' pUnitUOM and pUnitQty keep the unit and quantity as typed, because pUOM and pQty may be
        ' rewritten to the first unit below.
        Dim pUnitUOM As String = Trim(UomBox.Text)
        Dim pUnitQty As String = Trim(QuantityTextBox.Text)
        ' Val reads leading digits and gives 0 for text like "abc". Such a rate or quantity counts
        ' as missing, while "12abc" passes as 12.
        If pName = "" OrElse pUOM = "" OrElse pQty = "" OrElse pRate = "" OrElse pTotal = "" _
            OrElse Val(pRate) = 0.0 OrElse Val(pQty) = 0.0 Then

            If pUOM = "" Then
                UomErrorIcon.Visible = True
            Else
                UomErrorIcon.Visible = False
            End If
            If pName = "" Then
                ProductErrorIcon.Visible = True
            Else
                ProductErrorIcon.Visible = False
            End If
            ' Each field's icon is set on its own, so several fields can be flagged at once.
            If pQty = "" Or CDec(Val(pQty)) <= 0 Then
                QtyErrorIcon.Visible = True
            Else
                QtyErrorIcon.Visible = False
            End If
            If pRate = "" Or CDec(Val(pRate)) <= 0 Then
                SalePriceErrorIcon.Visible = True
            Else
                SalePriceErrorIcon.Visible = False
            End If

            If My.Forms.DashboardForm.ConfirmActions = True Then
                MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Else
            UomErrorIcon.Visible = False
            ProductErrorIcon.Visible = False
            QtyErrorIcon.Visible = False
            SalePriceErrorIcon.Visible = False
            Dim strItemID As String = BillingData.GetProductIdByName(pName)
            BillingData.IsSerialTracked(strItemID)
            Dim strItemType As String = BillingData.GetProductType(strItemID)
            Dim iUR As String = BillingData.GetProductTypeByName(pName)
            Dim SrNo As Integer
            Dim pCGSTPer, pSGSTPer, pIGSTPer As String

            ' With ShowLogo on and the second unit selected, the row is stored in the first unit.
            ' For example, 10 in the second unit with a conversion factor of 4 becomes 2.5. A zero
            ' or non-numeric factor leaves the quantity unchanged.
            If Defaults.ShowLogo = True And UomBox.SelectedIndex = 1 Then
                pUOM = UomBox.GetItemText(UomBox.Items(0))
                Dim strDefaultUOM As String = BillingData.GetConversionFactor(strItemID)
                If Val(strDefaultUOM) > 0 Then
                    pQty = Math.Round(Val(pQty) / Val(strDefaultUOM), 3)
                End If
            End If

            ' strPrice is the rate after the percentage discount: rate 200 with discount 10 gives
            ' 200 - 20 = 180.00. It only feeds the apparel and footwear price limits; the row
            ' itself stores the undiscounted rate and the discount.
            If pDisc = String.Empty OrElse Val(pDisc) = 0.0 Then
                strPrice = pRate
            Else

                Dim getAmount As Decimal = Val(pRate) * Val(pDisc) / 100
                getAmount = Val(pRate) - getAmount
                strPrice = Decimal.Round(getAmount, 2)
            End If
            ' The description goes on a second line of the display name when ShowBarcode is on, or
            ' when the product's print-description setting allows it.
            If Trim(ProductDescriptionTextBox.Text) = "" Then
                itemName = pName
            Else
                If Defaults.ShowBarcode = True Then
                    itemName = pName & Environment.NewLine & pDesc
                Else
                    If AppUtilities.IsPrintDescEnabled(strItemID) = False Then
                        itemName = pName
                    Else
                        itemName = pName & Environment.NewLine & pDesc
                    End If
                End If

            End If
            ' Both branches give the row count plus one, so an empty table starts at 1.
            If ItemsTable.Rows.Count <= 0 Then
                SrNo = 1
            Else
                SrNo = ItemsTable.Rows.Count + 1
            End If

            ' The array holds CGST, SGST and IGST in that order.
            Dim item() As String = BillingData.GetProductTaxRatesByName(pName)
            pCGSTPer = item(0) : pSGSTPer = item(1) : pIGSTPer = item(2)

            ' A typed item tax is taken as the IGST rate and split in half for CGST and SGST, so
            ' 18 gives 9 and 9.
            If My.Forms.DashboardForm.ItemTaxEditable = True AndAlso ItemTaxBox.Text <> "" Then
                pIGSTPer = Trim(ItemTaxBox.Text)
                pCGSTPer = Math.Round(Val(pIGSTPer) / 2, 2)
                pSGSTPer = pCGSTPer
            End If

            ' This runs after the typed override, so an apparel or footwear product priced at or
            ' under its configured limit gets the configured rate in place of any typed one. For
            ' example, with a limit of 1000, a discounted price of 180 qualifies. A blank limit
            ' turns the rule off.
            If iUR = "Product" Then
                Select Case strItemType
                    Case "Apparel"
                        If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty AndAlso Val(strPrice) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                            pIGSTPer = My.Forms.DashboardForm.ApparelTaxRate
                            pCGSTPer = Math.Round(Val(My.Forms.DashboardForm.ApparelTaxRate) / 2, 2)
                            pSGSTPer = pCGSTPer
                        End If
                    Case "Footwear"
                        If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty AndAlso Val(strPrice) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                            pIGSTPer = My.Forms.DashboardForm.FootwearTaxRate
                            pCGSTPer = Math.Round(Val(My.Forms.DashboardForm.FootwearTaxRate) / 2, 2)
                            pSGSTPer = pCGSTPer
                        End If
                End Select
            End If

            pDesc = pDesc.Replace("'", "''")
            Dim rx As Integer = 0
            ' Quotes in the description are doubled for the Select filter and restored before the
            ' row is stored. A line merges only when item id, undiscounted rate, description and
            ' typed unit all match.
            rx = ItemsTable.Rows.IndexOf(ItemsTable.Select(String.Format("ItemId = {0} and SalePrice = {1} and Description = '{2}' and UIUoM = '{3}'",
                                                 strItemID, CDec(Val(pRate)).ToString(System.Globalization.CultureInfo.InvariantCulture), pDesc, pUnitUOM.Replace("'", "''"))).FirstOrDefault())

            ' FirstOrDefault gives Nothing when no row matches, and IndexOf then returns a
            ' negative index, so a new row is added.
            If rx < 0 Then
                pDesc = pDesc.Replace("''", "'")
                ' Rate and MRP are stored as decimals. A blank MRP becomes 0 through Val, while
                ' the total and the tax rates go in as their text.
                ItemsTable.Rows.Add(SrNo, CInt(strItemID), pName, pUOM, pQty, CDec(pRate), pTotal, pCGSTPer, pSGSTPer, pIGSTPer, pDisc,
                               pDesc, itemName, CDec(Val(pMRP)), pCess, pUnitUOM, pUnitQty)
            Else
                If My.Forms.DashboardForm.DecimalQuantityEnabled = True Then
                    ' A merge adds the new quantities to the existing line. The row's rate,
                    ' discount and tax rates are left as they were.
                    ItemsTable.Rows(rx)("Qty") = CDec(pQty) + CDec(ItemsTable.Rows(rx)("Qty"))
                    ItemsTable.Rows(rx)("UIQty") = CDec(pUnitQty) + CDec(ItemsTable.Rows(rx)("UIQty"))
                Else
                    ' Qty stays decimal, as a second unit can make it fractional. CInt rounds any
                    ' fraction of UIQty, and at .5 it rounds to the even number, so 2.5 becomes 2.
                    ItemsTable.Rows(rx)("Qty") = CDec(pQty) + CDec(ItemsTable.Rows(rx)("Qty"))
                    ItemsTable.Rows(rx)("UIQty") = CInt(pUnitQty) + CInt(ItemsTable.Rows(rx)("UIQty"))
                End If

                ' The line total grows by the typed total and is not recomputed from the new
                ' quantity.
                ItemsTable.Rows(rx)("TotalPrice") = CDec(pTotal) + CDec(ItemsTable.Rows(rx)("TotalPrice"))
            End If
            ItemsGrid.DataSource = ItemsTable
            ItemsGrid.ClearSelection()
            ' This scrolls to the last row so the added or merged line is in view.
            ItemsGrid.FirstDisplayedScrollingRowIndex = ItemsGrid.RowCount - 1
            ClearInputs()
            ' The editing flags are reset only after ClearInputs, so the cleared fields do not act
            ' as an edit in progress.
            _eventsSuspended = False
            _isEditing = False
            _clientState = String.Empty
            ApplyTaxColumnLayout()

            ' Focus returns to the code box, ready for the next scan or entry.
            CodeTextBox.Text = ""
            CodeTextBox.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Rebinds and reapplies the layout without scrolling or clearing the inputs, for callers that
    ''' changed ItemsTable directly.
    ''' </summary>
    Friend Sub RefreshItemsGrid()
        ItemsGrid.DataSource = ItemsTable
        ItemsGrid.ClearSelection()
        ApplyTaxColumnLayout()

    End Sub

    Private Sub ClearInputs()
        ItemTextBox.Text = ""
        ItemTaxBox.Text = ""
        ' The handler is detached so that clearing the unit does not run UomBox_SelectedIndexChanged.
        RemoveHandler UomBox.SelectedIndexChanged, AddressOf UomBox_SelectedIndexChanged
        _firstUnitPricesSaved = False
        UomBox.Text = ""
        AddHandler UomBox.SelectedIndexChanged, AddressOf UomBox_SelectedIndexChanged
        MrpTextBox.Text = ""
        QuantityTextBox.Text = ""
        SalePriceTextBox.Text = ""
        ProductDiscountTextBox.Text = ""
        TotalPriceTextBox.Text = ""
        ProductDescriptionTextBox.Text = ""
        CodeTextBox.Text = ""
        CessBox.Text = ""
        PriceInfoLabel.Visible = False
    End Sub
    Private Sub ApplyTaxColumnLayout()
        ' For Non GST and Bill of Supply, the cess and item tax inputs are cleared and skipped.
        ' Grid columns 6 and 7 are hidden, the item column widens to 540, and totals are
        ' recalculated without tax. ClientTypeBox must have a selected item here.
        If ClientTypeBox.SelectedItem.ToString = "Non GST" OrElse ClientTypeBox.SelectedItem.ToString = "Bill of Supply" Then
            CessBox.Enabled = False : CessBox.TabStop = False : CessBox.Text = ""
            ItemTaxBox.Enabled = False : ItemTaxBox.TabStop = False : ItemTaxBox.Text = ""
            ItemsGrid.Columns(6).Visible = False : ItemsGrid.Columns(7).Visible = False
            ItemsGrid.Columns(1).Width = 540
            RecalculateTotalsSimple()
        End If

        If ClientTypeBox.SelectedItem.ToString = "GST" Then
            ' For GST with a tax method of 0 or 1, the inputs are enabled according to the
            ' dashboard settings, the columns are shown and totals are fully recalculated. Any
            ' other method gets the simple recalculation. Client types other than the three named
            ' ones skip recalculation entirely.
            If _docTaxMethod = 1 OrElse _docTaxMethod = 0 Then
                If My.Forms.DashboardForm.GstCessEnabled = True Then CessBox.Enabled = True
                If My.Forms.DashboardForm.ItemTaxEditable = True Then ItemTaxBox.Enabled = True

                If Trim(ItemTextBox.Text) = "" Then
                Else
                    Dim arr() As String = BillingData.GetProductTaxRatesByName(Trim(ItemTextBox.Text))
                    ' Index 2 is the IGST rate, the same value a typed item tax stands for in
                    ' AddItemClicked.
                    ItemTaxBox.Text = arr(2)
                End If
                ItemsGrid.Columns(6).Visible = True : ItemsGrid.Columns(7).Visible = True
                ItemsGrid.Columns(1).Width = 400

                RecalculateTotals()
            Else
                RecalculateTotalsSimple()
            End If
        End If

    End Sub
#End Region

End Class
