' Adds a product line to the purchase return item grid. The click handler checks user rights,
' checks that the typed product exists and is active, and works out its tax split. It then either
' appends a row to GridItemsTable or adds the quantity and total into an existing row that has the
' same item id and purchase price. After each change, the grid is rebound to GridItemsTable and
' ApplyTaxMode sets up the tax inputs, grid columns and balance for the selected purchase type.
' RefreshGrid runs that same rebind and layout step without adding a row.
Partial Public Class PurchaseReturnForm
    Inherits Form


    ''' <summary>
    ''' Each check below stops the handler as soon as it fails, so later steps can rely on an
    ''' existing, active product name and on a nonzero quantity and total.
    ''' </summary>
    Private Sub AddItemClick(sender As Object, e As EventArgs) Handles AddButton.Click

        ' Either the Add right or the Update right is enough; the click is refused only when both
        ' are denied.
        If UserRights.IsAllowed("purchase_return", "Add") = False And UserRights.IsAllowed("purchase_return", "Update") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Both branches of the quick-add setting do the same thing here: show the product error
        ' icon, show a message only if ConfirmActions is on, refocus the item box and stop.
        If DatabaseChecks.ProductNameExists(Trim(ItemBox.Text)) = False Then
            If My.Forms.DashboardForm.AllowQuickProductAdd = True Then
                ProductErrorIcon.Visible = True
                If My.Forms.DashboardForm.ConfirmActions = True Then
                    MessageBox.Show(String.Format("Invalid Product Name '{0}'!!", Trim(ItemBox.Text)), "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
                ItemBox.Focus()
                Exit Sub
            Else
                ProductErrorIcon.Visible = True
                If My.Forms.DashboardForm.ConfirmActions = True Then
                    MessageBox.Show(String.Format("Invalid Product Name '{0}'!!", Trim(ItemBox.Text)), "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
                ItemBox.Focus()
                Exit Sub
            End If
        Else
            ProductErrorIcon.Visible = False
        End If

        If DatabaseChecks.IsActiveProductName(Trim(ItemBox.Text)) = False Then
            MessageBox.Show(String.Format("Oops!! Item name '{0}' has been disabled by you. Please enable this item before using.", Trim(ItemBox.Text)), "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim ProductName As String = Trim(ItemBox.Text)
        Dim HSNCode As String = Trim(UnitCombo.Text)
        Dim Qty As String = Trim(QuantityBox.Text)
        ' Val reads a leading number and gives 0 for blank text, so these two strings always hold
        ' a number; a blank total therefore ends up as 0 and is caught by the zero test below.
        Dim PurPrice As String = Val(Trim(PurchasePriceBox.Text)).ToString
        Dim TotalPrice As String = Val(Trim(TotalPriceBox.Text)).ToString
        Dim GPerc As String = Trim(ProductDiscountBox.Text)
        Dim GPriceExcl As String = Trim(CessCombo.Text)
        Dim Desc As String = Trim(ProductDescriptionBox.Text)
        Dim ProdName As String = String.Empty

        ' Every field's icon is set before the handler stops, so all missing fields are flagged
        ' together rather than one per click.
        If ProductName = "" Or HSNCode = "" Or Qty = "" Or PurPrice = "" Or TotalPrice = "" Or Val(TotalPrice) = 0 Or Val(Qty) = 0 Then
            If HSNCode = "" Then
                UomErrorPicture.Visible = True
            Else
                UomErrorPicture.Visible = False
            End If
            If ProductName = "" Then
                ProductErrorIcon.Visible = True
            Else
                ProductErrorIcon.Visible = False
            End If
            If Qty = "" Or Val(Qty) = 0 Then
                QuantityErrorIcon.Visible = True
            Else
                QuantityErrorIcon.Visible = False
            End If
            If PurPrice = "" Then
                PurchasePriceErrorIcon.Visible = True
            Else
                PurchasePriceErrorIcon.Visible = False
            End If
            If TotalPrice = "" Or Val(TotalPrice) = 0 Then
                AmountErrorIcon.Visible = True
            Else
                AmountErrorIcon.Visible = False
            End If
            If My.Forms.DashboardForm.ConfirmActions = True Then
                MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            Exit Sub
        End If

        UomErrorPicture.Visible = False
        ProductErrorIcon.Visible = False
        QuantityErrorIcon.Visible = False
        PurchasePriceErrorIcon.Visible = False
        AmountErrorIcon.Visible = False

        ' The product type is looked up twice: ProdTypeText, taken from the product id, is matched
        ' against category names, while ProdType, taken from the name, must equal "Product".
        Dim ProductCode As String = BillingData.GetProductIdByName(ProductName)
        Dim ProdTypeText As String = BillingData.GetProductType(ProductCode)
        Dim ProdType As String = BillingData.GetProductTypeByName(ProductName)

        ' The grid display name gets the description on a new line when ShowBarcode is on;
        ' otherwise it does so only if the product allows its description to be printed.
        If Trim(ProductDescriptionBox.Text) = "" Then
            ProdName = ProductName
        Else
            If Defaults.ShowBarcode = True Then
                ProdName = ProductName & System.Environment.NewLine & Desc
            Else
                If AppUtilities.IsPrintDescEnabled(ProductCode) = False Then
                    ProdName = ProductName
                Else
                    ProdName = ProductName & System.Environment.NewLine & Desc
                End If
            End If
        End If

        ' A table with 3 rows gives line number 4. An empty table gives 1, the same result as
        ' count + 1. The number is used only when a new row is appended.
        Dim LineNo As Integer
        If GridItemsTable.Rows.Count <= 0 Then
            LineNo = 1
        Else
            LineNo = GridItemsTable.Rows.Count + 1
        End If

        Dim StateTaxPerc As String = String.Empty
        Dim CentralTaxPerc As String = String.Empty
        Dim TotalTaxPerc As String = String.Empty

        ' Elements 0, 1 and 2 are the state, central and total percentages. An edited tax box
        ' overrides the total and splits it evenly, rounded to 2 decimals; for example, 5 gives
        ' 2.5 state and 2.5 central.
        Dim GPerc2 As String() = BillingData.GetProductTaxRatesByName(Trim(ItemBox.Text))
        StateTaxPerc = GPerc2(0) : CentralTaxPerc = GPerc2(1) : TotalTaxPerc = GPerc2(2)
        If My.Forms.DashboardForm.ItemTaxEditable = True Then
            If Not ItemTaxCombo.Text = "" Then
                TotalTaxPerc = Trim(ItemTaxCombo.Text)
                StateTaxPerc = Math.Round(Val(TotalTaxPerc) / 2, 2)
                CentralTaxPerc = StateTaxPerc
            End If
        End If

        'Below code is for handling the clothing category
        If ProdType = "Product" Then
            ' Below or at the apparel price limit, the apparel rate replaces any rate chosen
            ' above, including an edited one. With a limit of 1000, a price of 1000 gets the
            ' apparel rate and a price of 1001 keeps the earlier rate.
            If ProdTypeText = "Apparel" Then
                If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty Then
                    If Val(Trim(PurchasePriceBox.Text)) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                        TotalTaxPerc = My.Forms.DashboardForm.ApparelTaxRate
                        StateTaxPerc = Math.Round(Val(My.Forms.DashboardForm.ApparelTaxRate) / 2, 2)
                        CentralTaxPerc = StateTaxPerc
                    End If
                End If
            ElseIf ProdTypeText = "Footwear" Then
                ' Footwear follows the same inclusive limit rule, using its own limit and rate.
                If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty Then
                    If Val(Trim(PurchasePriceBox.Text)) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                        TotalTaxPerc = My.Forms.DashboardForm.FootwearTaxRate
                        StateTaxPerc = Math.Round(Val(My.Forms.DashboardForm.FootwearTaxRate) / 2, 2)
                        CentralTaxPerc = StateTaxPerc
                    End If
                End If
            End If
        End If

        Dim rowIndex As Integer = 0
        ' Lines are merged on item id plus purchase price, so the same product at a different
        ' price gets its own row. When no row matches, the index is negative.
        rowIndex = GridItemsTable.Rows.IndexOf(GridItemsTable.Select($"ItemId = {ProductCode} and PurchasePrice = {PurPrice}").FirstOrDefault())
        If rowIndex < 0 Then
            ' The values must follow the column order of GridItemsTable.
            GridItemsTable.Rows.Add(LineNo, ProductCode, ProductName, HSNCode, Qty, PurPrice, TotalPrice, StateTaxPerc, CentralTaxPerc, TotalTaxPerc, GPriceExcl, GPerc, Desc, ProdName)
        Else
            ' When merging, only quantity and total change; the row's tax, description and line
            ' number stay as they are. For example, an existing 2 units worth 200 plus 3 units
            ' worth 300 becomes 5 units worth 500.
            If My.Forms.DashboardForm.DecimalQuantityEnabled = True Then
                GridItemsTable.Rows(rowIndex)("Qty") = CDec(Qty) + CDec(GridItemsTable.Rows(rowIndex)("Qty"))
            Else
                GridItemsTable.Rows(rowIndex)("Qty") = CInt(Qty) + CInt(GridItemsTable.Rows(rowIndex)("Qty"))
            End If
            GridItemsTable.Rows(rowIndex)("TotalPrice") = CDec(TotalPrice) + CDec(GridItemsTable.Rows(rowIndex)("TotalPrice"))
        End If

        ' Columns 4 and 5 use Indian digit grouping, so 100000 is shown as 1,00,000.
        ItemsGrid.Columns(4).DefaultCellStyle.FormatProvider = System.Globalization.CultureInfo.GetCultureInfo("en-IN")
        ItemsGrid.Columns(5).DefaultCellStyle.FormatProvider = System.Globalization.CultureInfo.GetCultureInfo("en-IN")

        ItemsGrid.DataSource = GridItemsTable
        ItemsGrid.ClearSelection()
        ' The inputs are cleared before ApplyTaxMode, so its GST branch finds the item box blank
        ' and does not refill the tax box.
        ClearInputs()
        ApplyTaxMode()

        CodeBox.Focus()
        CodeBox.Text = ""

    End Sub


    ''' <summary>
    ''' Only "Non GST", "Bill of Supply" and "GST" change the layout; any other purchase type just
    ''' recomputes the balance. SelectedItem must be set, because its text is read.
    ''' </summary>
    Private Sub ApplyTaxMode()
        If PurchaseTypeComboBox.SelectedItem.ToString = "Non GST" Or PurchaseTypeComboBox.SelectedItem.ToString = "Bill of Supply" Then
            CessCombo.Enabled = False : CessCombo.TabStop = False : CessCombo.Text = ""
            ItemTaxCombo.Enabled = False : ItemTaxCombo.TabStop = False : ItemTaxCombo.Text = ""
            ItemsGrid.Columns(6).Visible = False
            ItemsGrid.Columns(7).Visible = False
            ' Column 1 is widened while tax columns 6 and 7 are hidden, and set back to 332 in GST
            ' mode.
            ItemsGrid.Columns(1).Width = 482
            BuildTotalsOnly()
        End If
        If PurchaseTypeComboBox.SelectedItem.ToString = "GST" Then
            If My.Forms.DashboardForm.GstCessEnabled = True Then
                CessCombo.Enabled = True
            End If
            If My.Forms.DashboardForm.ItemTaxEditable = True Then
                ItemTaxCombo.Enabled = True
            End If
            ' If an item name is still typed in, as when RefreshGrid runs mid-entry, the tax box
            ' is refilled with that product's total rate.
            If Trim(ItemBox.Text) <> "" Then
                Dim GPerc As String() = BillingData.GetProductTaxRatesByName(Trim(ItemBox.Text))
                ItemTaxCombo.Text = GPerc(2)
            End If
            ItemsGrid.Columns(6).Visible = True
            ItemsGrid.Columns(7).Visible = True
            ItemsGrid.Columns(1).Width = 332
            BuildInvoiceTaxRows()
        End If
        ' The balance is the total minus the paid amount; for example, 1500 total with 500 paid
        ' gives 1000.
        BalanceBox.Text = Convert.ToDouble(_totalAmount) - Val(PaidAmountBox.Text)
    End Sub


    ''' <summary>
    ''' Resets every entry field except CodeBox, which the add handler clears separately; the error
    ''' icons are left as they are.
    ''' </summary>
    Private Sub ClearInputs()
        ItemBox.Text = "" : ItemTaxCombo.Text = "" : UnitCombo.Text = "" : QuantityBox.Text = "" : PurchasePriceBox.Text = "" : TotalPriceBox.Text = "" : ProductDiscountBox.Text = "" : CessCombo.Text = "" : ProductDescriptionBox.Text = ""
    End Sub


    ''' <summary>
    ''' Rebinds the grid and reapplies the tax layout after GridItemsTable has been changed
    ''' elsewhere. Unlike the add path, it leaves the entry fields untouched.
    ''' </summary>
    Public Sub RefreshGrid()
        ItemsGrid.DataSource = GridItemsTable
        ItemsGrid.ClearSelection()
        ApplyTaxMode()
    End Sub


End Class
