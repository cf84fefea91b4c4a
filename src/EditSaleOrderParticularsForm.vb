' Edits one line of a sale order, held in SaleOrderForm.ItemsTable at
' SaleOrderForm.SelectedRowIndex, and writes the edited values back to that row. On load, settings
' and the sale type decide which controls are editable, the lookup combos are bound, and then the
' row's values are copied into the controls. Each change to quantity, price or discount recomputes
' the line total, and the KeyPress handlers limit what can be typed. Save checks the fields,
' converts a second-unit quantity, picks the tax rates and updates the row before refreshing the
' grid and closing. The Friend Apply/Update methods take results from the calculator dialogs this
' form opens as their owner.
Imports System.Data.SqlServerCe

Public Class EditSaleOrderParticularsForm
    Dim ConnectionString As String = BillingData.GetConnectionString()
    Dim ObjDBConnection As New SqlCeConnection(ConnectionString)
    Friend ParentFormName As String = String.Empty
    Friend _isConfirmed As Boolean = False
    Dim txtsaleprice_edit As Boolean = False
    Dim txtproddisc_edit As Boolean = False
    Dim txtqty_edit As Boolean = False
    Dim uomname As String = String.Empty
    ''' <summary>
    ''' Item id read from the edited row on load; every BillingData lookup during save is keyed on
    ''' it.
    ''' </summary>
    Dim pid As String = String.Empty
    ''' <summary>
    ''' Becomes True the first time the unit combo moves to index 1 and the price is captured. It is
    ''' reset only when the combo text is set by code with the handler detached.
    ''' </summary>
    Dim is_cmbuom_edited As Boolean = False
    ''' <summary>
    ''' Sale price captured on the first switch to unit index 1, and put back into the price box
    ''' when index 0 is chosen again.
    ''' </summary>
    Dim edititemprice As Decimal = 0

    Private Sub frmeditsaleorderparticulars_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        ' With Defaults.ShowLogo set, the unit combo is locked and shown as a plain text box, so
        ' the unit loaded from the row can't be changed here.
        If Defaults.ShowLogo = True Then
            UomCombo.Enabled = False
            UomCombo.DropDownStyle = ComboBoxStyle.Simple
        End If
        ' Defaults.ShowRate decides whether the price can be typed and whether its calculator
        ' button is shown.
        If Defaults.ShowRate = True Then
            SalePriceBox.ReadOnly = False
            SalePriceCalcButton.Visible = True
        Else
            SalePriceCalcButton.Visible = False
            SalePriceBox.ReadOnly = True
        End If
        SalePriceSign.Text = Defaults.CurrencySymbol
        TotalSign.Text = Defaults.CurrencySymbol
        MrpSign.Text = Defaults.CurrencySymbol
        ' The lookups are bound before the row is loaded because each load_* routine clears its
        ' combo's Text after binding; loading the row last keeps its values from being wiped.
        load_unit()
        load_gsttax_rate()
        load_cess_rate()
        '********************For GST or NonGST Users Starts*******************************************
        If SaleOrderForm.SaleType = "Non GST" OrElse SaleOrderForm.SaleType = "Bill of Supply" Then
            CessCombo.Enabled = False
            CessCombo.TabStop = False
            CessCombo.Text = ""
            ItemTaxCombo.Enabled = False
            ItemTaxCombo.TabStop = False
        End If
        If SaleOrderForm.SaleType = "GST" Then
            ' In a GST sale the item tax rate is editable only when DashboardForm.ItemTaxEditable
            ' is set; otherwise save uses the product's stored rates.
            If DashboardForm.ItemTaxEditable = True Then
                ItemTaxCombo.Enabled = True
                ItemTaxCombo.TabStop = True
            Else
                ItemTaxCombo.Enabled = False
                ItemTaxCombo.TabStop = False
            End If
            If DashboardForm.GstCessEnabled = True Then
                CessCombo.Enabled = True
            Else
                CessCombo.Enabled = False
                CessCombo.TabStop = False
            End If
        Else
            CessCombo.Enabled = False
            CessCombo.TabStop = False
            ItemTaxCombo.Enabled = False
            ItemTaxCombo.TabStop = False
        End If
        '********************For GST or NonGST Users Ends*******************************************        
        load_saleorder_particulars()
    End Sub

    Private Sub load_unit()
        Me.UomCombo.ValueMember = "UnitName"
        Me.UomCombo.DisplayMember = "UnitName"
        Me.UomCombo.DataSource = BillingData.LoadLookupTable("unit")
        ' The handler is detached while Text is cleared so the reset can't capture or restore a
        ' price, and the edit flag starts over as False.
        RemoveHandler UomCombo.SelectedIndexChanged, AddressOf cmbuom_SelectedIndexChanged
        Me.UomCombo.Text = ""
        is_cmbuom_edited = False
        AddHandler UomCombo.SelectedIndexChanged, AddressOf cmbuom_SelectedIndexChanged
    End Sub

    Private Sub load_cess_rate()
        Me.CessCombo.ValueMember = "CessRate"
        Me.CessCombo.DisplayMember = "CessRate"
        Me.CessCombo.DataSource = BillingData.LoadLookupTable("cessrates")
        ' Cleared so no cess rate looks selected; load_saleorder_particulars fills it for GST
        ' sales.
        Me.CessCombo.Text = ""
    End Sub
    Private Sub load_gsttax_rate()
        Me.ItemTaxCombo.ValueMember = "IGSTRate"
        Me.ItemTaxCombo.DisplayMember = "IGSTRate"
        Me.ItemTaxCombo.DataSource = BillingData.LoadLookupTable("taxrates")
        Me.ItemTaxCombo.Text = ""
    End Sub

    Private Sub load_saleorder_particulars()
        ' SelectedRowIndex must point at an existing row of ItemsTable, or every read here throws.
        pid = SaleOrderForm.ItemsTable.Rows(SaleOrderForm.SelectedRowIndex)("ItemId").ToString()
        ProductNameLabel.Text = SaleOrderForm.ItemsTable.Rows(SaleOrderForm.SelectedRowIndex)("ItemName").ToString()
        ' Each of the next text assignments fires a TextChanged handler. With the quantity still
        ' empty, Val gives 0 and the total becomes 0.00. The stored total set next is then
        ' replaced when QtyBox is filled, so the box shows a total recomputed from price, discount
        ' and quantity.
        SalePriceBox.Text = SaleOrderForm.ItemsTable.Rows(SaleOrderForm.SelectedRowIndex)("SalePrice").ToString()
        TotalPriceBox.Text = SaleOrderForm.ItemsTable.Rows(SaleOrderForm.SelectedRowIndex)("Totalprice").ToString()
        DiscountBox.Text = SaleOrderForm.ItemsTable.Rows(SaleOrderForm.SelectedRowIndex)("DiscountPercent").ToString()
        ProductDescriptionBox.Text = SaleOrderForm.ItemsTable.Rows(SaleOrderForm.SelectedRowIndex)("Description").ToString()
        ' UIUoM and UIQty hold the unit and quantity as typed, not the converted values in UoM and
        ' Qty. The handler is detached so showing the unit doesn't trigger price capture.
        RemoveHandler UomCombo.SelectedIndexChanged, AddressOf cmbuom_SelectedIndexChanged
        UomCombo.Text = SaleOrderForm.ItemsTable.Rows(SaleOrderForm.SelectedRowIndex)("UIUoM").ToString()
        is_cmbuom_edited = False
        AddHandler UomCombo.SelectedIndexChanged, AddressOf cmbuom_SelectedIndexChanged
        QtyBox.Text = SaleOrderForm.ItemsTable.Rows(SaleOrderForm.SelectedRowIndex)("UIQty").ToString()
        MrpBox.Text = SaleOrderForm.ItemsTable.Rows(SaleOrderForm.SelectedRowIndex)("MRP").ToString()
        ' A zero MRP is shown as blank; save writes a blank or non-positive MRP back as "0".
        If Val(MrpBox.Text) = 0 Then
            MrpBox.Text = ""
        End If
        ' Outside GST sales the cess and tax combos stay empty from their load routines.
        If SaleOrderForm.SaleType = "GST" Then
            CessCombo.Text = SaleOrderForm.ItemsTable.Rows(SaleOrderForm.SelectedRowIndex)("CessRate").ToString()
            ItemTaxCombo.Text = SaleOrderForm.ItemsTable.Rows(SaleOrderForm.SelectedRowIndex)("IgstRate").ToString()
        End If


    End Sub


    Private Sub btnsave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveButton.Click
        Dim itemname As String = ProductNameLabel.Text
        ' selecteduom and qty_H may be replaced below by the stored unit and the converted
        ' quantity, while uinitname and uiqty keep what was typed for UIUoM and UIQty.
        Dim selecteduom As String = Trim(UomCombo.Text)
        Dim qty_H As String = Trim(QtyBox.Text)
        Dim sale_price As String = Trim(SalePriceBox.Text)
        Dim product_disc As String = Trim(DiscountBox.Text)
        Dim total_price As String = Trim(TotalPriceBox.Text)
        Dim itemdesc As String = Trim(ProductDescriptionBox.Text)
        Dim itemnamedesc As String = String.Empty
        Dim pricewithtax As String = String.Empty
        Dim itemmrp As String = Trim(MrpBox.Text)
        Dim itemcess As String = Trim(CessCombo.Text)
        Dim uinitname As String = Trim(UomCombo.Text)
        Dim uiqty As String = Trim(QtyBox.Text)

        ' Val reads only a leading number, so "0", "" or letters give 0 and fail the positive
        ' checks for price and quantity. An error icon is set only for unit, quantity and price,
        ' and the message appears only when DashboardForm.ConfirmActions is set.
        If itemname = "" OrElse qty_H = "" OrElse selecteduom = "" OrElse sale_price = "" OrElse total_price = "" OrElse Decimal.Compare(CDec(Val(sale_price)), 0) <= 0 OrElse Decimal.Compare(CDec(Val(qty_H)), 0) <= 0 Then
            If selecteduom = "" Then
                UomErrorIcon.Visible = True
            Else
                UomErrorIcon.Visible = False
            End If
            If qty_H = "" OrElse Decimal.Compare(CDec(Val(qty_H)), 0) <= 0 Then
                QtyErrorIcon.Visible = True
            Else
                QtyErrorIcon.Visible = False
            End If
            If sale_price = "" OrElse Decimal.Compare(CDec(Val(sale_price)), 0) <= 0 Then
                SalePriceErrorIcon.Visible = True
            Else
                SalePriceErrorIcon.Visible = False
            End If
            If DashboardForm.ConfirmActions = True Then
                MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

            Exit Sub
        End If

        ' Reached only when every check passed, so all error icons are cleared.
        UomErrorIcon.Visible = False
        QtyErrorIcon.Visible = False
        SalePriceErrorIcon.Visible = False

        BillingData.IsSerialTracked(pid)
        ' producttype must equal "Product" and itemcategory "Apparel" or "Footwear" for the
        ' price-limit tax rules further down to apply.
        Dim itemcategory As String = BillingData.GetProductType(pid)
        Dim producttype As String = BillingData.GetProductTypeById(pid)
        ' When the second unit is chosen, the row keeps the item's first unit it holds and a quantity
        ' converted by the item's factor, rounded to 3 places. For example, 24 typed with a factor
        ' of 12 is stored as 2. The typed unit and quantity are kept apart in UIUoM and UIQty.
        If Defaults.ShowLogo And UomCombo.Text = BillingData.GetSecondUnit(pid) Then
            selecteduom = SaleOrderForm.ItemsTable.Rows(SaleOrderForm.SelectedRowIndex)("UoM").ToString()
            Dim convfactor As String = BillingData.GetConversionFactor(pid)
            ' A missing or non-positive factor skips the division, so the typed quantity is stored
            ' unchanged instead of dividing by zero.
            If Val(convfactor) > 0 Then
                qty_H = CStr(Math.Round(Val(qty_H) / Val(convfactor), 3))
            End If
        End If
        ' An empty description leaves the name alone. With Defaults.ShowBarcode the description is
        ' always added on a new line; otherwise the item's AppUtilities.IsPrintDescEnabled setting
        ' decides.
        If Trim(ProductDescriptionBox.Text) = "" Then
            itemnamedesc = itemname
        Else
            If Defaults.ShowBarcode = True Then
                itemnamedesc = itemname & Environment.NewLine & itemdesc
            Else
                If AppUtilities.IsPrintDescEnabled(pid) = False Then
                    itemnamedesc = itemname
                Else
                    itemnamedesc = itemname & Environment.NewLine & itemdesc
                End If
            End If
        End If

        '*************GST Calculation starts******************************
        If product_disc = String.Empty OrElse Val(product_disc) = 0 Then
            ' pricewithtax is the unit price after the line discount, used only to test the
            ' apparel and footwear limits. For example, 1000 with 10 percent becomes 900.00.
            pricewithtax = sale_price
        Else
            Dim final_discount As Decimal = CDec(Val(sale_price) * Val(product_disc) / 100)
            final_discount = CDec(Val(sale_price) - final_discount)
            pricewithtax = CStr(Decimal.Round(final_discount, 2))
        End If
        ' Indexes 0, 1 and 2 of the returned array are read as the CGST, SGST and IGST rates of
        ' the product.
        Dim taxes() As String = BillingData.GetProductTaxRatesById(pid)
        Dim cgstrate As String = taxes(0)
        Dim sgstrate As String = taxes(1)
        Dim igstrate As String = taxes(2)
        ' An edited tax rate is taken as the IGST rate and split evenly, rounded to 2 places, into
        ' CGST and SGST. For example, 18 gives 9 and 9, and 5 gives 2.5 and 2.5.
        If DashboardForm.ItemTaxEditable AndAlso ItemTaxCombo.Text <> "" Then
            igstrate = Trim(ItemTaxCombo.Text)
            cgstrate = CStr(Math.Round(Val(igstrate) / 2, 2))
            sgstrate = cgstrate
        End If
        ' The category rates override both the stored and the edited rate when the discounted unit
        ' price is at or below the limit. With a limit of 1000, a 1000 price with 10 percent
        ' discount (900.00) gets the category rate. An empty limit turns the rule off.
        If producttype = "Product" Then
            If itemcategory = "Apparel" Then
                If DashboardForm.ApparelPriceLimit <> String.Empty AndAlso Val(pricewithtax) <= Val(DashboardForm.ApparelPriceLimit) Then
                    igstrate = DashboardForm.ApparelTaxRate
                    cgstrate = CStr(Math.Round(Val(DashboardForm.ApparelTaxRate) / 2, 2))
                    sgstrate = cgstrate
                End If
            ElseIf itemcategory = "Footwear" Then
                If DashboardForm.FootwearPriceLimit <> String.Empty AndAlso Val(pricewithtax) <= Val(DashboardForm.FootwearPriceLimit) Then
                    igstrate = DashboardForm.FootwearTaxRate
                    cgstrate = CStr(Math.Round(Val(DashboardForm.FootwearTaxRate) / 2, 2))
                    sgstrate = cgstrate
                End If
            End If
        End If
        ' SalePrice keeps the undiscounted unit price and TotalPrice the discounted line total
        ' from the box. Qty holds the converted quantity when the second unit was used.
        SaleOrderForm.ItemsTable.Rows(SaleOrderForm.SelectedRowIndex)("UoM") = selecteduom
        SaleOrderForm.ItemsTable.Rows(SaleOrderForm.SelectedRowIndex)("Qty") = qty_H
        SaleOrderForm.ItemsTable.Rows(SaleOrderForm.SelectedRowIndex)("SalePrice") = sale_price
        SaleOrderForm.ItemsTable.Rows(SaleOrderForm.SelectedRowIndex)("TotalPrice") = total_price
        SaleOrderForm.ItemsTable.Rows(SaleOrderForm.SelectedRowIndex)("CgstRate") = cgstrate
        SaleOrderForm.ItemsTable.Rows(SaleOrderForm.SelectedRowIndex)("sgstRate") = sgstrate
        SaleOrderForm.ItemsTable.Rows(SaleOrderForm.SelectedRowIndex)("IgstRate") = igstrate
        SaleOrderForm.ItemsTable.Rows(SaleOrderForm.SelectedRowIndex)("DiscountPercent") = product_disc
        SaleOrderForm.ItemsTable.Rows(SaleOrderForm.SelectedRowIndex)("Description") = itemdesc
        SaleOrderForm.ItemsTable.Rows(SaleOrderForm.SelectedRowIndex)("ItemNameDescription") = itemnamedesc
        SaleOrderForm.ItemsTable.Rows(SaleOrderForm.SelectedRowIndex)("CessRate") = itemcess
        If Val(itemmrp) > 0 Then
            SaleOrderForm.ItemsTable.Rows(SaleOrderForm.SelectedRowIndex)("MRP") = Val(itemmrp)
        Else
            SaleOrderForm.ItemsTable.Rows(SaleOrderForm.SelectedRowIndex)("MRP") = "0"
        End If
        SaleOrderForm.ItemsTable.Rows(SaleOrderForm.SelectedRowIndex)("UIUoM") = uinitname
        SaleOrderForm.ItemsTable.Rows(SaleOrderForm.SelectedRowIndex)("UIQty") = uiqty
        ' The grid is refreshed from the updated row before focus returns and this form closes.
        SaleOrderForm.RefreshItemsGrid()
        SaleOrderForm.Focus()
        Close()
    End Sub
    ''' <summary>
    ''' Total is quantity times price less the discount percent of that product, rounded to 2
    ''' places. For example, 3 at 12.50 with 10 percent gives 37.50 minus 3.75, which is 33.75. A
    ''' non-positive quantity shows 0.00. The price and discount handlers use the same formula and
    ''' must stay in step.
    ''' </summary>
    Private Sub txtqty_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles QtyBox.TextChanged
        Dim totalprice As Decimal
        totalprice = 0
        If Val(QtyBox.Text) <= 0 Then
            TotalPriceBox.Text = AppUtilities.FormatAmount(Decimal.Round(totalprice, 2))
        Else
            totalprice = CDec(Val(QtyBox.Text) * Val(SalePriceBox.Text))
            Dim disc_total As Decimal = 0
            If Val(DiscountBox.Text) > 0 Then
                disc_total = CDec(totalprice * Val(DiscountBox.Text) / 100)
            End If
            totalprice = totalprice - disc_total
            TotalPriceBox.Text = AppUtilities.FormatAmount(Decimal.Round(totalprice, 2))
        End If
    End Sub
    Private Sub txtsaleprice_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SalePriceBox.TextChanged
        Dim totalprice As Decimal
        totalprice = 0
        If Val(QtyBox.Text) <= 0 Then
            TotalPriceBox.Text = AppUtilities.FormatAmount(Decimal.Round(totalprice, 2))
        Else
            totalprice = CDec(Val(QtyBox.Text) * Val(SalePriceBox.Text))
            Dim disc_total As Decimal = 0
            If Val(DiscountBox.Text) > 0 Then
                disc_total = CDec(totalprice * Val(DiscountBox.Text) / 100)
            End If
            totalprice = totalprice - disc_total
            TotalPriceBox.Text = AppUtilities.FormatAmount(Decimal.Round(totalprice, 2))
        End If
    End Sub
    Private Sub txtproddisc_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DiscountBox.TextChanged
        ' Discounts above 100 are capped. Assigning the text re-enters this handler with "100",
        ' and the caret is moved to the end so typing continues after it.
        If Val(DiscountBox.Text) > 100 Then
            DiscountBox.Text = "100"
            DiscountBox.Select(DiscountBox.Text.Length, 0)
        End If
        Dim totalprice As Decimal
        totalprice = 0
        If Val(QtyBox.Text) <= 0 Then
            TotalPriceBox.Text = AppUtilities.FormatAmount(Decimal.Round(totalprice, 2))
        Else
            totalprice = CDec(Val(QtyBox.Text) * Val(SalePriceBox.Text))
            Dim disc_total As Decimal = 0
            If Val(DiscountBox.Text) > 0 Then
                disc_total = CDec(totalprice * Val(DiscountBox.Text) / 100)

            End If
            totalprice = totalprice - disc_total
            TotalPriceBox.Text = AppUtilities.FormatAmount(Decimal.Round(totalprice, 2))
        End If
    End Sub

    ''' <summary>
    ''' DescriptionLabel sits over the empty description box as a hint. It hides on focus, click or
    ''' typing and returns on leaving only if the box is blank.
    ''' </summary>
    Private Sub txtproddesc_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ProductDescriptionBox.GotFocus
        DescriptionLabel.Visible = False
    End Sub

    Private Sub txtproddesc_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ProductDescriptionBox.LostFocus
        If Trim(ProductDescriptionBox.Text).Length > 0 Then
            DescriptionLabel.Visible = False
        Else
            DescriptionLabel.Visible = True
        End If
    End Sub

    Private Sub lbldescription_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DescriptionLabel.Click
        DescriptionLabel.Visible = False
        ProductDescriptionBox.Focus()
    End Sub

    Private Sub txtproddesc_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ProductDescriptionBox.TextChanged
        If ProductDescriptionBox.Text.Length > 0 Then
            DescriptionLabel.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Only digits, control keys such as backspace and a single dot are accepted, with at most two
    ''' digits after the dot. With "12.34" and the caret at the end, 5 minus 2 is 3, so another
    ''' digit is refused. Digits typed before the dot are still allowed.
    ''' </summary>
    Private Sub txtproddisc_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DiscountBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
        End If
        If (DiscountBox.Text.Contains(".") And (e.KeyChar = ".")) Then
            e.Handled = True
        End If
        If DiscountBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso DiscountBox.SelectionStart > DiscountBox.Text.IndexOf(".") AndAlso DiscountBox.Text.Length - DiscountBox.Text.IndexOf(".") = 3 Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtqty_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles QtyBox.KeyPress
        ' Decimal quantities allow up to three places (length minus dot index equals 4). This
        ' check ignores the caret, so once three decimals exist no digit can be added anywhere.
        ' Without DashboardForm.DecimalQuantityEnabled only whole numbers can be typed.
        If DashboardForm.DecimalQuantityEnabled = True Then
            If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
                e.Handled = True
            End If
            If (QtyBox.Text.Contains(".") And (e.KeyChar = ".")) Then
                e.Handled = True
            End If
            If QtyBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso QtyBox.Text.Length - QtyBox.Text.IndexOf(".") = 4 Then
                e.Handled = True
            End If
        Else
            If (Not Char.IsNumber(e.KeyChar)) AndAlso (Not Char.IsControl(e.KeyChar)) Then
                e.Handled = True
            End If
        End If
    End Sub
    Private Sub txtsaleprice_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles SalePriceBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
        End If
        If (SalePriceBox.Text.Contains(".") And (e.KeyChar = ".")) Then
            e.Handled = True
        End If
        If SalePriceBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso SalePriceBox.SelectionStart > SalePriceBox.Text.IndexOf(".") AndAlso SalePriceBox.Text.Length - SalePriceBox.Text.IndexOf(".") = 3 Then
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Escape closes without touching the row, so every edit made here is dropped.
    ''' </summary>
    Private Sub frmeditsaleorderparticulars_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            SaleOrderForm.Focus()
            Me.Close()
            e.Handled = True
        End If
    End Sub
    Private Sub btnsalepricecal_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SalePriceCalcButton.Click
        ' The calculator opens only for a product when the sale order's client type is at index 1.
        ' DocumentType and DocumentNumber on DashboardForm are set first so they are in place
        ' before the modal dialog opens.
        If ProductNameLabel.Text <> "" And SaleOrderForm.ClientTypeBox.SelectedIndex = 1 Then
            SalePriceBox.Focus()
            If Val(SalePriceBox.Text) >= 0 Then
                DashboardForm.DocumentType = ProductNameLabel.Text
                DashboardForm.DocumentNumber = "Sale Order Particular Edit"
                Dim calculator As New SalePriceForm()
                calculator.ShowDialog(Me)
            End If
        End If

    End Sub

    ''' <summary>
    ''' For a tax-inclusive price the tax is taken out as price / (1 + tax/100), rounded to 2
    ''' places. For example, 118 at 18 percent gives 100.00. Otherwise, or with no tax, the price is
    ''' used as entered, and the new text triggers a total recompute.
    ''' </summary>
    Friend Sub ApplyCalculatedSalePrice(ByVal enteredprice As String, ByVal enteredtax As String, ByVal istaxinclusive As Boolean)
        If ProductNameLabel.Text <> "" Then
            If Trim(enteredprice) <> "" Then
                If istaxinclusive = True Then
                    If enteredtax <> "" Then
                        Dim modifiedtax As Decimal = CDec(enteredtax) / 100
                        modifiedtax = modifiedtax + 1
                        modifiedtax = CDec(Val(enteredprice)) / modifiedtax
                        SalePriceBox.Text = AppUtilities.FormatAmount(CDec(Format(modifiedtax, "0.00")))
                    Else
                        SalePriceBox.Text = CStr(CDec(Val(enteredprice)))
                    End If
                Else
                    SalePriceBox.Text = CStr(CDec(Val(enteredprice)))
                End If

            End If
        End If
    End Sub
    Private Sub btndiscountcal_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DiscountCalcButton.Click
        ' The discount calculator needs a positive sale price, since the result is turned into a
        ' percentage of it.
        If ProductNameLabel.Text <> "" And Trim(SalePriceBox.Text) <> "" Then
            DiscountBox.Focus()
            If Val(SalePriceBox.Text) > 0 Then
                DashboardForm.DocumentNumber = "Sale Order Particular Edit"
                Dim calculator As New DiscountCalculatorForm()
                calculator.ShowDialog(Me)
            End If
        End If
    End Sub
    ''' <summary>
    ''' enteredvalue is a discount amount turned into a percent of the sale price. For example, 25
    ''' off 200 gives 12.50. Amounts equal to or above the price are ignored, so the percent stays
    ''' under 100. Setting DiscountBox recomputes the total.
    ''' </summary>
    Friend Sub UpdateDiscountFromSalePrice(ByVal enteredvalue As String)
        If Trim(enteredvalue) <> "" And Trim(SalePriceBox.Text) <> "" Then
            If Val(SalePriceBox.Text) > 0 Then
                If Val(enteredvalue) < Val(SalePriceBox.Text) Then
                    Dim final_discount As Decimal = 0
                    final_discount = CDec(Val(enteredvalue) / Val(SalePriceBox.Text) * 100)
                    DiscountBox.Text = Format(final_discount, "0.00")
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' The same two-decimal input rule as the discount box, applied to the cess rate.
    ''' </summary>
    Private Sub txtcessrate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CessCombo.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
        End If
        If (CessCombo.Text.Contains(".") And (e.KeyChar = ".")) Then
            e.Handled = True
        End If
        If CessCombo.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso CessCombo.SelectionStart > CessCombo.Text.IndexOf(".") AndAlso CessCombo.Text.Length - CessCombo.Text.IndexOf(".") = 3 Then
            e.Handled = True
        End If
    End Sub

    Private Sub cmbcess_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CessCombo.Leave
        ' A value typed as ".5" becomes "0.5" when the cess combo loses focus.
        If Val(CessCombo.Text) > 0 AndAlso Trim(CessCombo.Text).StartsWith(".") Then
            CessCombo.Text = "0" & Trim(CessCombo.Text)
        End If
    End Sub

    Private Sub cmbcess_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CessCombo.TextChanged
        ' A cess rate above 999 is reset to "0" rather than capped.
        If Val(CessCombo.Text) > 999 Then
            CessCombo.Text = "0"
            CessCombo.Select(CessCombo.Text.Length, 0)
        End If
    End Sub
    ''' <summary>
    ''' The same two-decimal input rule, for an edited tax rate.
    ''' </summary>
    Private Sub itemtaxrate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ItemTaxCombo.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
        End If
        If (ItemTaxCombo.Text.Contains(".") And (e.KeyChar = ".")) Then
            e.Handled = True
        End If
        If ItemTaxCombo.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso ItemTaxCombo.SelectionStart > ItemTaxCombo.Text.IndexOf(".") AndAlso ItemTaxCombo.Text.Length - ItemTaxCombo.Text.IndexOf(".") = 3 Then
            e.Handled = True
        End If
    End Sub

    Private Sub cmbuom_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles UomCombo.SelectedIndexChanged
        ' Index 0 and 1 follow the order of the unit lookup table. The first move to index 1 saves
        ' the current price, and going back to index 0 restores it. The flag is not cleared on
        ' restore, so later moves to index 1 keep the first saved price.
        If Defaults.ShowLogo = True Then
            Select Case UomCombo.SelectedIndex
                Case 0
                    If is_cmbuom_edited = True Then
                        SalePriceBox.Text = CStr(edititemprice)
                    End If
                Case 1
                    If is_cmbuom_edited = False Then
                        edititemprice = CDec(Val(Trim(SalePriceBox.Text)))
                        is_cmbuom_edited = True
                    End If
            End Select
        End If
    End Sub

    Private Sub txtmrp_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MrpBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
        End If
        If (MrpBox.Text.Contains(".") And (e.KeyChar = ".")) Then
            e.Handled = True
        End If
        If MrpBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso MrpBox.SelectionStart > MrpBox.Text.IndexOf(".") AndAlso MrpBox.Text.Length - MrpBox.Text.IndexOf(".") = 3 Then
            e.Handled = True
        End If
    End Sub

    Private Sub cmbuom_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles UomCombo.Leave
        ' The area calculator link appears only for these square-measure unit names, checked when
        ' the unit combo loses focus.
        If UomCombo.Text = "SQY" OrElse UomCombo.Text = "SQM" OrElse UomCombo.Text = "SQF" OrElse UomCombo.Text = "SQFT" OrElse UomCombo.Text = "SQ FT" Then
            AreaCalcLink.Visible = True
        Else
            AreaCalcLink.Visible = False
        End If
    End Sub

    Private Sub LinkAreaCalculator_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles AreaCalcLink.LinkClicked
        DashboardForm.DocumentType = ProductNameLabel.Text
        DashboardForm.DocumentNumber = "Sale Order Particular Edit"
        Dim areacalculator As New AreaCalculatorForm()
        areacalculator.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Quantity becomes length × width × quantity, rounded to 2 places. For example, 10 by 12 with
    ''' 2 pieces gives 240.00. An empty quantity makes it 0. Units are named only for SQF, SQY and
    ''' SQM; other units, including SQFT, get a plain description. Passing False for adddescription
    ''' clears the description, and the new quantity recomputes the total.
    ''' </summary>
    Friend Sub ApplyDimensionQuantity(ByVal length As String, ByVal width As String, ByVal quantity As String, ByVal adddescription As Boolean)
        If Trim(length) <> "" And Trim(width) <> "" Then
            QtyBox.Text = AppUtilities.FormatAmount(CDec(Math.Round(Val(length) * Val(width) * Val(quantity), 2)))
            If adddescription Then
                Select Case UomCombo.Text
                    Case "SQF"
                        ProductDescriptionBox.Text = "Dimension/Size : " & length & " FT x " & width & " FT   Quantity : " & quantity
                    Case "SQY"
                        ProductDescriptionBox.Text = "Dimension/Size : " & length & " YARD x " & width & " YARD   Quantity : " & quantity
                    Case "SQM"
                        ProductDescriptionBox.Text = "Dimension/Size : " & length & " METRE x " & width & " METRE   Quantity : " & quantity
                    Case Else
                        ProductDescriptionBox.Text = "Dimension/Size : " & length & " x " & width & "   Quantity : " & quantity
                End Select
            Else
                ProductDescriptionBox.Text = ""
            End If
            QtyBox.Focus()
        End If
    End Sub

End Class
