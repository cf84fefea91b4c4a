' Fills the quotation's item-entry fields from a product looked up by code or by name, keeps the
' line total in step as quantity, price or discount change, and stores the entered item in
' dtItems, the table bound to DataGridView1. Both lookups take a string row from
' BillingData.ReadProductRow, write it into the controls with the unit-of-measure and item-box
' handlers detached, and open sqlceConn only around ShowItemStockAndPrice. AddLineItem checks
' rights and required fields, works out the discounted price and tax split, then merges into a
' matching row or appends a new one. After adding, it calls ClearEntryFields and
' ApplyTaxModeColumns and resets the editing flags.
Imports System.Data.SqlServerCe

Partial Public Class QuotationForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set back to False after each line is added.
    ''' </summary>
    Private rowEditing As Boolean
    ''' <summary>
    ''' Cleared by ResetSelectionFlag and after each add.
    ''' </summary>
    Private itemSelected As Boolean
    ''' <summary>
    ''' Emptied after each add.
    ''' </summary>
    Private targetCell As String
    ''' <summary>
    ''' Set to False whenever code writes the unit-of-measure combo with ProcessLineUpdate detached.
    ''' </summary>
    Private comboChanged As Boolean ' variable for combo
    ''' <summary>
    ''' Holds row(6) of the last product found by either lookup.
    ''' </summary>
    Private currentItemInfo As String


#Region "Code Selected"
    ''' <summary>
    ''' A product row whose first cell is empty counts as not found, and every entry field is
    ''' blanked. Otherwise cells 1 to 11 fill the name, unit(s), discount, description, MRP,
    ''' location, price, cess and tax, and the quantity defaults to 1.
    ''' </summary>
    Private Sub LoadItemById(ByVal itemKey As String) ' validation check after leaving code field
        Dim mrp As String = String.Empty
        Dim itemLocation As String = String.Empty
        Dim cessRate As String = String.Empty
        Dim itemTax As String = String.Empty
        Dim altUom As String = String.Empty
        ' "ID" picks the lookup mode; LoadItemByName passes "NAME" to the same reader.
        Dim row() As String = BillingData.ReadProductRow(itemKey, priceCat, CmbType.SelectedItem.ToString(), "ID")
        If row(0) <> String.Empty Then
            itemKey = row(0)
            ' Detached so that refilling the combo does not run ProcessLineUpdate on half-filled
            ' fields; it is reattached right after.
            RemoveHandler UnitOfMeasureCombo.SelectedIndexChanged, AddressOf ProcessLineUpdate
            ' With Defaults.ShowLogo the combo is rebuilt as a list holding the base unit row(2)
            ' and, if present, the second unit row(10); otherwise only its text is set.
            If Defaults.ShowLogo Then
                altUom = row(11)
                ' A ComboBox with a DataSource does not allow direct edits to Items, so the
                ' binding is dropped first.
                UnitOfMeasureCombo.DataSource = Nothing
                UnitOfMeasureCombo.Items.Clear()
                UnitOfMeasureCombo.Items.Add(row(2))
                If row(10) <> String.Empty Then UnitOfMeasureCombo.Items.Add(row(10)) ' combo
                UnitOfMeasureCombo.Text = row(2) : comboChanged = False ' combo
            Else : UnitOfMeasureCombo.Text = row(2) : comboChanged = False : End If ' combo
            AddHandler UnitOfMeasureCombo.SelectedIndexChanged, AddressOf ProcessLineUpdate
            ' Val turns non-numeric text into 0, so a blank price shows as a formatted zero rather
            ' than failing.
            SalePriceBox.Text = AppUtilities.FormatAmount(CDec(Val(row(7)))) : ProductDescriptionBox.Text = row(4)
            TxtProdDisc.Text = row(3) : cessRate = AppUtilities.FormatAmount(CDec(Val(row(8))))
            mrp = row(5)
            If mrp <> String.Empty Then
                ' A whole MRP loses its decimals, e.g. "120.00" gives Val 120 = CInt 120 and shows
                ' "120", while "120.50" is kept as typed.
                If Val(mrp) = CInt(mrp) Then MrpTextBox.Text = CStr(CInt(mrp)) Else MrpTextBox.Text = mrp
            Else : MrpTextBox.Text = mrp : End If
            itemLocation = row(6)
            currentItemInfo = itemLocation
            ' FilterSuggestions is unhooked while the name is written so the suggestion filter
            ' does not react to this programmatic change.
            itemTax = row(9) : RemoveHandler ItemBox.TextChanged, AddressOf FilterSuggestions : ItemBox.Text = row(1) : AddHandler ItemBox.TextChanged, AddressOf FilterSuggestions

            If Trim(QuantityBox.Text) = "" Then QuantityBox.Text = "1"
            Dim total As Decimal = 0D
            ' Quantity of zero, negative or non-numeric gives a zero total. Otherwise total = qty
            ' × price minus a percentage discount, rounded to 2 places, e.g. 3 × 18.00 with 10
            ' gives 54 − 5.4 = 48.60.
            If Val(QuantityBox.Text) <= 0 Then
                TxtTotalPrice.Text = AppUtilities.FormatAmount(total)
            Else : total = CDec(Val(QuantityBox.Text) * Val(SalePriceBox.Text))
                Dim discval As Decimal = 0D
                If Val(TxtProdDisc.Text) > 0 Then discval = CDec(Convert.ToDouble(total) * Val(TxtProdDisc.Text) / 100)
                total = total - discval : TxtTotalPrice.Text = AppUtilities.FormatAmount(Decimal.Round(total, 2))
            End If

            ' Cess is only filled for a GST quotation with cess enabled on the dashboard.
            If My.Forms.DashboardForm.GstCessEnabled AndAlso CmbType.SelectedItem.ToString() = "GST" AndAlso cessRate <> String.Empty Then CessCombo.Text = CStr(Val(cessRate)) ' set cess rate
            If CmbType.SelectedItem.ToString() = "GST" Then ItemTaxCombo.Text = AppUtilities.FormatAmount(CDec(Val(itemTax)))
            ' Focus moves to quantity and the code box is emptied, ready for the next scan.
            QuantityBox.Focus() : TxtCode.Text = ""

            ' The connection is held open only for the stock and price display call and closed
            ' straight after it.
            sqlceConn.Open() ' open connection

            ' itemKey now holds row(0), so the display is driven by the product's own id.
            ShowItemStockAndPrice(itemKey, "PRODUCT MASTER", String.Empty, mrp, itemLocation, Trim(UnitOfMeasureCombo.Text), "1")

            sqlceConn.Close() ' close connection

            ' for changing uom code
            If Defaults.ShowLogo And altUom <> String.Empty Then UnitOfMeasureCombo.Text = altUom
        Else ' code not found
            ' Not found: the combo is blanked with its handler detached, then every entry field is
            ' cleared and the price label hidden.
            RemoveHandler UnitOfMeasureCombo.SelectedIndexChanged, AddressOf ProcessLineUpdate
            UnitOfMeasureCombo.Text = "" : comboChanged = False
            AddHandler UnitOfMeasureCombo.SelectedIndexChanged, AddressOf ProcessLineUpdate
            MrpTextBox.Text = "" : QuantityBox.Text = "" : SalePriceBox.Text = "" : TxtProdDisc.Text = "" : ProductDescriptionBox.Text = "" : ItemTaxCombo.Text = "" : CessCombo.Text = "" : PriceInfoLabel.Visible = False
        End If
    End Sub ' selection based on code
#End Region ' code selection

#Region "Name Selected"
    ''' <summary>
    ''' Event-handler signature so it can be attached to a control event; it only clears
    ''' itemSelected.
    ''' </summary>
    Private Sub ResetSelectionFlag(ByVal sender As Object, ByVal e As EventArgs)
        itemSelected = False
    End Sub

    ''' <summary>
    ''' Same steps as LoadItemById but the reader matches on name. It neither moves focus to
    ''' quantity nor clears the code box.
    ''' </summary>
    Private Sub LoadItemByName(ByVal itemKey As String) ' validation check after leaving item field
        Dim mrp As String = String.Empty
        Dim itemLocation As String = String.Empty
        Dim cessRate As String = String.Empty
        Dim itemTax As String = String.Empty
        Dim altUom As String = String.Empty
        Dim row() As String = BillingData.ReadProductRow(itemKey, priceCat, CmbType.SelectedItem.ToString(), "NAME")
        If row(0) <> String.Empty Then
            ' The typed name is replaced by the row's id, which is what ShowItemStockAndPrice
            ' receives below.
            itemKey = row(0)
            RemoveHandler UnitOfMeasureCombo.SelectedIndexChanged, AddressOf ProcessLineUpdate
            If Defaults.ShowLogo Then
                altUom = row(11)
                UnitOfMeasureCombo.DataSource = Nothing
                UnitOfMeasureCombo.Items.Clear()
                UnitOfMeasureCombo.Items.Add(row(2))
                If row(10) <> String.Empty Then UnitOfMeasureCombo.Items.Add(row(10)) ' combo
                UnitOfMeasureCombo.Text = row(2) : comboChanged = False ' combo
            Else : UnitOfMeasureCombo.Text = row(2) : comboChanged = False : End If ' combo
            AddHandler UnitOfMeasureCombo.SelectedIndexChanged, AddressOf ProcessLineUpdate
            SalePriceBox.Text = AppUtilities.FormatAmount(CDec(Val(row(7)))) : ProductDescriptionBox.Text = row(4)
            TxtProdDisc.Text = row(3) : cessRate = AppUtilities.FormatAmount(CDec(Val(row(8))))
            mrp = row(5)
            If mrp <> String.Empty Then
                If Val(mrp) = CInt(mrp) Then MrpTextBox.Text = CStr(CInt(mrp)) Else MrpTextBox.Text = mrp
            Else : MrpTextBox.Text = mrp : End If
            itemLocation = row(6)
            currentItemInfo = itemLocation
            ' The item box is rewritten with the stored name (row(1)) while FilterSuggestions is
            ' unhooked.
            itemTax = row(9) : RemoveHandler ItemBox.TextChanged, AddressOf FilterSuggestions : ItemBox.Text = row(1) : AddHandler ItemBox.TextChanged, AddressOf FilterSuggestions

            If Trim(QuantityBox.Text) = "" Then QuantityBox.Text = "1"
            Dim total As Decimal = 0D
            If Val(QuantityBox.Text) <= 0 Then
                TxtTotalPrice.Text = AppUtilities.FormatAmount(total)
            Else : total = CDec(Val(QuantityBox.Text) * Val(SalePriceBox.Text))
                Dim discval As Decimal = 0D
                If Val(TxtProdDisc.Text) > 0 Then discval = CDec(Convert.ToDouble(total) * Val(TxtProdDisc.Text) / 100)
                total = total - discval : TxtTotalPrice.Text = AppUtilities.FormatAmount(Decimal.Round(total, 2))
            End If

            ' Cess is filled only when cess is enabled and the quotation type is GST.
            If My.Forms.DashboardForm.GstCessEnabled AndAlso CmbType.SelectedItem.ToString() = "GST" AndAlso cessRate <> String.Empty Then CessCombo.Text = CStr(Val(cessRate)) ' set cess rate
            If CmbType.SelectedItem.ToString() = "GST" Then ItemTaxCombo.Text = AppUtilities.FormatAmount(CDec(Val(itemTax)))

            sqlceConn.Open() ' open connection

            ' Runs with sqlceConn open; the connection is closed on the next step.
            ShowItemStockAndPrice(itemKey, "PRODUCT MASTER", String.Empty, mrp, itemLocation, Trim(UnitOfMeasureCombo.Text), "1")

            sqlceConn.Close() ' close connection

            ' for changing uom code
            If Defaults.ShowLogo And altUom <> String.Empty Then UnitOfMeasureCombo.Text = altUom
        Else ' name not found
            ' Name not found: fields are cleared the same way as for an unknown code.
            RemoveHandler UnitOfMeasureCombo.SelectedIndexChanged, AddressOf ProcessLineUpdate
            UnitOfMeasureCombo.Text = "" : comboChanged = False
            AddHandler UnitOfMeasureCombo.SelectedIndexChanged, AddressOf ProcessLineUpdate
            MrpTextBox.Text = "" : QuantityBox.Text = "" : SalePriceBox.Text = "" : TxtProdDisc.Text = "" : ProductDescriptionBox.Text = "" : ItemTaxCombo.Text = "" : CessCombo.Text = "" : PriceInfoLabel.Visible = False
        End If

    End Sub   ' selection based on name

#End Region ' name selection

#Region "Price Change"
    ''' <summary>
    ''' Runs on every quantity keystroke with the same total formula as the lookups, using whatever
    ''' price and discount are currently shown.
    ''' </summary>
    Private Sub RecalculateTotal(ByVal sender As Object, ByVal e As EventArgs) Handles QuantityBox.TextChanged
        Dim total As Decimal = 0D
        If Val(QuantityBox.Text) <= 0 Then
            TxtTotalPrice.Text = AppUtilities.FormatAmount(total)
        Else : total = CDec(Val(QuantityBox.Text) * Val(SalePriceBox.Text))
            Dim discval As Decimal = 0D
            ' The discount is computed through Double and converted back to Decimal before the
            ' subtraction.
            If Val(TxtProdDisc.Text) > 0 Then discval = CDec(Convert.ToDouble(total) * Val(TxtProdDisc.Text) / 100)
            total = total - discval : TxtTotalPrice.Text = AppUtilities.FormatAmount(Decimal.Round(total, 2))
        End If

    End Sub ' quantity change auto reflected in total
    ''' <summary>
    ''' Same formula on a sale-price change, so editing price or quantity gives the same total.
    ''' </summary>
    Private Sub RecalculateTotalRounded(ByVal sender As Object, ByVal e As EventArgs) Handles SalePriceBox.TextChanged
        Dim total As Decimal = 0D
        If Val(QuantityBox.Text) <= 0 Then
            TxtTotalPrice.Text = AppUtilities.FormatAmount(Decimal.Round(total, 2))
        Else : total = CDec(Val(QuantityBox.Text) * Val(SalePriceBox.Text))
            Dim discval As Decimal = 0D
            If Val(TxtProdDisc.Text) > 0 Then discval = CDec(Convert.ToDouble(total) * Val(TxtProdDisc.Text) / 100)
            total = total - discval : TxtTotalPrice.Text = AppUtilities.FormatAmount(Decimal.Round(total, 2))
        End If

    End Sub ' price change reflect change in total
#End Region ' price change

#Region "Discount Change"
    ''' <summary>
    ''' A discount above 100 is forced to 100 with the caret moved to the end. Setting Text raises
    ''' TextChanged again, and that call sees 100 and gives a zero total.
    ''' </summary>
    Private Sub ClampDiscountAndRecalculate(ByVal sender As Object, ByVal e As EventArgs) Handles TxtProdDisc.TextChanged
        ' disc control to permit value up to 100
        If Val(TxtProdDisc.Text) > 100 Then
            TxtProdDisc.Text = "100" : Me.TxtProdDisc.Select(TxtProdDisc.Text.Length, 0)
        End If

        Dim total As Decimal = 0D
        If Val(QuantityBox.Text) <= 0 Then
            TxtTotalPrice.Text = AppUtilities.FormatAmount(Decimal.Round(total, 2))
        Else : total = CDec(Val(QuantityBox.Text) * Val(SalePriceBox.Text))
            Dim discval As Decimal = 0D
            ' The percentage comes from the clamped text, so it is never above 100 when the total
            ' is calculated.
            If Val(TxtProdDisc.Text) > 0 Then discval = CDec(Convert.ToDouble(total) * Val(TxtProdDisc.Text) / 100)
            total = total - discval : TxtTotalPrice.Text = AppUtilities.FormatAmount(Decimal.Round(total, 2))
        End If

    End Sub ' disc change reflect change in total
#End Region ' disc change

#Region "Add Button Clicked"
    ''' <summary>
    ''' Validates the entry fields, converts a second-unit quantity to the base unit, and works out
    ''' the discounted price and tax split. It then merges with or appends to dtItems and resets the
    ''' entry area.
    ''' </summary>
    Private Sub AddLineItem(ByVal sender As Object, ByVal e As EventArgs) Handles BtnAdd.Click

        ' A user needs either the Add or the Update right on "quotation"; lacking both stops here.
        If Not UserRights.IsAllowed("quotation", "Add") And Not UserRights.IsAllowed("quotation", "Update") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If

        Dim itemName As String = Trim(ItemBox.Text)
        Dim uom As String = Trim(UnitOfMeasureCombo.Text)
        Dim qty As String = Trim(QuantityBox.Text)
        Dim salePrice As String = Trim(SalePriceBox.Text)
        Dim discPerc As String = Trim(TxtProdDisc.Text)
        Dim totalPrice As String = Trim(TxtTotalPrice.Text)
        Dim description As String = Trim(ProductDescriptionBox.Text)
        Dim longDesc As String = String.Empty
        Dim discountedPrice As String = String.Empty
        Dim cess As String = Trim(CessCombo.Text)

        ' first we check empty code,name,qty,mrp,salesprice entries
        Dim mrp As String = Trim(MrpTextBox.Text)
        Dim uiUom As String = Trim(UnitOfMeasureCombo.Text)
        Dim uiQty As String = Trim(QuantityBox.Text)
        ' Missing text or a zero price or quantity fails the check, and the matching error icons
        ' are shown.
        If itemName = "" OrElse qty = "" OrElse uom = "" OrElse salePrice = "" OrElse totalPrice = "" OrElse Val(salePrice) = 0 OrElse Val(qty) = 0 Then
            If uom = "" Then ErrorUoMIcon.Visible = True Else ErrorUoMIcon.Visible = False
            If itemName = "" Then ErrorProduct.Visible = True Else ErrorProduct.Visible = False

            ' CDec(Val(...)) treats non-numeric text as zero, so it shows the error as well.
            If qty = "" Or CDec(Val(qty)) <= 0D Then ErrorQty.Visible = True Else ErrorQty.Visible = False
            If salePrice = "" Or CDec(Val(salePrice)) <= 0D Then ErrorSalePrice.Visible = True Else ErrorSalePrice.Visible = False

            ' The message depends on ConfirmActions, but with or without it nothing is added,
            ' since the adding code sits in the Else branch.
            If My.Forms.DashboardForm.ConfirmActions = True Then MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation) : Return
        Else ' no empty entries
            ' validations begin - item must be available in master and enabled
            ErrorUoMIcon.Visible = False : ErrorProduct.Visible = False : ErrorQty.Visible = False : ErrorSalePrice.Visible = False ' hide all alerts
            ' The product name must exist in the master; otherwise focus returns to the item box.
            If DatabaseChecks.ProductNameExists(Trim(ItemBox.Text)) = False Then
                If My.Forms.DashboardForm.AllowQuickProductAdd = True Then ErrorProduct.Visible = True Else ErrorProduct.Visible = True
                If My.Forms.DashboardForm.ConfirmActions = True Then MessageBox.Show(String.Format("Invalid Product Name '{0}'!!", Trim(ItemBox.Text)), "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ItemBox.Focus() : Exit Sub
            Else : ErrorProduct.Visible = False
            End If
            ' An existing but disabled item is refused with a message.
            If DatabaseChecks.IsActiveProductName(Trim(ItemBox.Text)) = False Then MessageBox.Show(String.Format("Oops!! Item name '{0}' has been disabled by you. Please enable this item before using.", Trim(ItemBox.Text)), "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation) : Return
            ' validations end
            Dim productId As String = BillingData.GetProductIdByName(itemName)
            BillingData.IsSerialTracked(productId)
            Dim productCategory As String = BillingData.GetProductType(productId)
            Dim itemType As String = BillingData.GetProductTypeByName(itemName)
            Dim serialNo As Integer
            Dim basic As String, gst As String, netAmt As String
            Dim rowIndex As Integer

            ' When the second unit is picked, the row stores the base unit and a converted
            ' quantity, e.g. 24 with factor 12 becomes 2. uiUom and uiQty keep what the user
            ' entered.
            If Defaults.ShowLogo And UnitOfMeasureCombo.SelectedIndex = 1 Then
                uom = UnitOfMeasureCombo.GetItemText(UnitOfMeasureCombo.Items(0))
                ' get alt uom conversion factor
                Dim uomconv As String = BillingData.GetConversionFactor(productId)
                ' A factor of zero or blank leaves the quantity unchanged, avoiding division by
                ' zero.
                If Val(uomconv) > 0 Then qty = CStr(Math.Round((Val(qty) / Val(uomconv)), 3))
            End If

            ' each price is reduced by the discount, e.g. price 18/- with 10% disc gives 16.2/-
            If discPerc = String.Empty OrElse Val(discPerc) = 0 Then
                discountedPrice = salePrice
            Else ' apply disc changes
                ' Uses the unit sale price, not the line total, so discountedPrice is a per-unit
                ' figure used by the price-limit checks below.
                Dim disc As Decimal = CDec(Val(salePrice) * Val(discPerc) / 100)
                disc = CDec(Val(salePrice) - disc)
                discountedPrice = CStr(Decimal.Round(disc, 2))
            End If

            ' if description is empty then only the name will be used
            If Trim(ProductDescriptionBox.Text) = "" Then
                longDesc = itemName
            Else
                If Defaults.ShowBarcode Then
                    longDesc = itemName & Environment.NewLine & description
                Else
                    ' Without Defaults.ShowBarcode, the product's print-description setting
                    ' decides whether the description is added under the name.
                    If AppUtilities.IsPrintDescEnabled(productId) = False Then longDesc = itemName Else longDesc = itemName & Environment.NewLine & description
                End If
            End If

            ' Serials run 1, 2, 3… by row count. A merged line adds no row, so it takes no serial.
            If dtItems.Rows.Count <= 0 Then serialNo = 1 Else serialNo = dtItems.Rows.Count + 1

            ' break down basic amount, gst and net amount
            Dim taxes() As String = BillingData.GetProductTaxRatesByName(itemName) : basic = taxes(0) : gst = taxes(1) : netAmt = taxes(2)

            ' An entered item tax replaces the master figures and is split evenly, e.g. 18 gives
            ' basic 9 and gst 9.
            If My.Forms.DashboardForm.ItemTaxEditable AndAlso ItemTaxCombo.Text <> "" Then  ' if this is enabled then take entered tax as final amount
                netAmt = Trim(ItemTaxCombo.Text)
                basic = CStr(Math.Round((Val(netAmt) / 2), 2))
                gst = basic
            End If

            ' For products in the Apparel or Footwear category, a discounted unit price at or
            ' under the dashboard limit uses the dashboard rate, halved into basic and gst. For
            ' example, rate 5 with limit 1000 and price 800 gives 2.5 and 2.5; a blank limit skips
            ' this.
            If itemType = "Product" Then
                If productCategory = "Apparel" Then
                    If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty AndAlso Val(discountedPrice) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                        netAmt = My.Forms.DashboardForm.ApparelTaxRate
                        basic = CStr(Math.Round((Val(My.Forms.DashboardForm.ApparelTaxRate) / 2), 2)) : gst = basic
                    End If
                ElseIf productCategory = "Footwear" Then
                    If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty AndAlso Val(discountedPrice) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                        netAmt = My.Forms.DashboardForm.FootwearTaxRate
                        basic = CStr(Math.Round((Val(My.Forms.DashboardForm.FootwearTaxRate) / 2), 2)) : gst = basic
                    End If
                End If
            End If

            ' check for duplicate
            description = description.Replace("'", "''")
            rowIndex = 0
            ' A row matches on id, sale price, description and entered unit. The price is written
            ' with invariant culture so the filter sees a dot decimal, and quotes are doubled for
            ' filter literals. With no match, FirstOrDefault gives Nothing and IndexOf returns −1.
            rowIndex = dtItems.Rows.IndexOf(dtItems.Select(String.Format("ItemId = {0} and SalePrice = {1} and Description = '{2}' and UIUoM = '{3}'", productId, CDec(Val(salePrice)).ToString(System.Globalization.CultureInfo.InvariantCulture), description, uiUom.Replace("'", "''"))).FirstOrDefault)
            If rowIndex < 0 Then
                ' The doubled quotes were only for the filter, so the stored description gets its
                ' single quotes back.
                description = description.Replace("''", "'")
                ' Values are given in the table's column order, ending with the unit and quantity
                ' as entered.
                dtItems.Rows.Add(serialNo, CInt(productId), itemName, uom, qty, CDec(salePrice), totalPrice, basic, gst, netAmt, discPerc, description, longDesc, CDec(Val(mrp)), cess, uiUom, uiQty)  ' add new item if it doesnt match existing desc, sale price and item id
            Else
                ' A merged line adds the new quantity to both stored quantities. Decimal or
                ' integer addition of UIQty follows the decimal-quantity setting. Qty is always
                ' added as a decimal, as a second unit can make it fractional.
                If My.Forms.DashboardForm.DecimalQuantityEnabled = True Then ' decimal
                    dtItems.Rows(rowIndex)("Qty") = CDec(qty) + CDec(dtItems.Rows(rowIndex)("Qty")) : dtItems.Rows(rowIndex)("UIQty") = CDec(uiQty) + CDec(dtItems.Rows(rowIndex)("UIQty")) ' update qty
                Else ' integer
                    dtItems.Rows(rowIndex)("Qty") = CDec(qty) + CDec(dtItems.Rows(rowIndex)("Qty")) : dtItems.Rows(rowIndex)("UIQty") = CInt(uiQty) + CInt(dtItems.Rows(rowIndex)("UIQty")) ' update qty
                End If
                ' The merged row's total is the sum of both line totals, each already discounted
                ' and rounded.
                dtItems.Rows(rowIndex)("TotalPrice") = CDec(totalPrice) + CDec(dtItems.Rows(rowIndex)("TotalPrice")) ' update total price (qty * sales price)
            End If

            ' now bind datagrid with datasource
            DataGridView1.DataSource = dtItems ' bind grid
            DataGridView1.ClearSelection()
            ' Scrolls to the last row; at least one row exists here because a row was just added
            ' or merged.
            DataGridView1.FirstDisplayedScrollingRowIndex = DataGridView1.RowCount - 1

            ' The UoM combo is cleared with ProcessLineUpdate detached, so clearing does not start
            ' a line update.
            ClearEntryFields() ' clean fields after insertion
            itemSelected = False
            rowEditing = False
            targetCell = String.Empty

            ' Reapplies column visibility and rebuilds the summary for the current quotation type
            ' after the table changed.
            ApplyTaxModeColumns()
            ' reset
            TxtCode.Text = "" : TxtCode.Focus() ' set focus back to scan code
        End If

    End Sub
#End Region ' Add button clicked

#Region "Bind Grid"
    ''' <summary>
    ''' Rebinds the grid without changing dtItems, then reapplies tax columns and the summary.
    ''' </summary>
    Friend Sub RefreshGrid()
        DataGridView1.DataSource = dtItems : DataGridView1.ClearSelection()
        ApplyTaxModeColumns()
    End Sub ' bind grid to datasource
#End Region ' Bind Grid

#Region "Cleaning Fields"
    ''' <summary>
    ''' The combo is cleared with its handler detached and comboChanged reset, like in the lookups,
    ''' so blanking does not run ProcessLineUpdate.
    ''' </summary>
    Private Sub ClearEntryFields()
        ItemBox.Text = "" : RemoveHandler UnitOfMeasureCombo.SelectedIndexChanged, AddressOf ProcessLineUpdate : comboChanged = False : UnitOfMeasureCombo.Text = "" : AddHandler UnitOfMeasureCombo.SelectedIndexChanged, AddressOf ProcessLineUpdate
        QuantityBox.Text = "" : MrpTextBox.Text = "" : SalePriceBox.Text = "" : TxtProdDisc.Text = "" : TxtTotalPrice.Text = "" : ProductDescriptionBox.Text = ""
        TxtCode.Text = "" : CessCombo.Text = "" : ItemTaxCombo.Text = "" : PriceInfoLabel.Visible = False
    End Sub ' blank some fields after insertion
#End Region ' Cleaning fields

#Region "Set Tax Columns"
    ''' <summary>
    ''' "Non GST" and "Bill of Supply" disable and blank the cess and item-tax inputs, hide grid
    ''' columns 6 and 7, widen column 1 and build the tax-free summary. "GST" with vatMethod 0 or 1
    ''' shows those columns and builds the tax summary; any other vatMethod builds the tax-free one.
    ''' Other types change nothing.
    ''' </summary>
    Private Sub ApplyTaxModeColumns()
        If CmbType.SelectedItem.ToString() = "Non GST" OrElse CmbType.SelectedItem.ToString() = "Bill of Supply" Then
            CessCombo.Enabled = False : CessCombo.TabStop = False : CessCombo.Text = "" : ItemTaxCombo.Enabled = False : ItemTaxCombo.TabStop = False : ItemTaxCombo.Text = "" ' disable tax fields
            DataGridView1.Columns(6).Visible = False : DataGridView1.Columns(7).Visible = False : DataGridView1.Columns(1).Width = 540
            BuildSummaryWithoutTax()
        End If
        If CmbType.SelectedItem.ToString() = "GST" Then

            If vatMethod = 1 OrElse vatMethod = 0 Then
                If My.Forms.DashboardForm.GstCessEnabled Then CessCombo.Enabled = True ' enable cess if settings permit
                If My.Forms.DashboardForm.ItemTaxEditable Then ItemTaxCombo.Enabled = True

                ' set value of item tax
                If Trim(ItemBox.Text) <> "" Then
                    Dim taxes() As String = BillingData.GetProductTaxRatesByName(Trim(ItemBox.Text))
                    ' The item tax box is refilled from the master's third tax figure, the same
                    ' one AddLineItem stores as netAmt.
                    ItemTaxCombo.Text = taxes(2)
                End If
                ' set column size as default
                DataGridView1.Columns(6).Visible = True : DataGridView1.Columns(7).Visible = True : DataGridView1.Columns(1).Width = 400
                BuildTaxSummary()
            Else
                BuildSummaryWithoutTax()
            End If
        End If
    End Sub ' show or hide tax columns based on the quotation type
#End Region ' set tax columns

End Class
