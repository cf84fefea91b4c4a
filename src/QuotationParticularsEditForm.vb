' Edits one line of a quotation: the row of QuotationForm.dtItems at
' QuotationForm.SelectedRowIndex. On load it fills the unit, tax and cess lists from BillingData
' lookup tables and sets which controls are editable, based on Defaults, DashboardForm flags and
' the quotation's bill type. It then copies the row's fields into the controls. As quantity, sale
' price or discount change, their handlers recompute the line total, and key-press handlers limit
' what can be typed. The Friend Apply methods take results from the calculator dialogs and write
' them into the controls. Save validates the input, converts second-unit quantities, resolves tax
' rates, writes everything back into the same row and refreshes QuotationForm before closing.
Option Explicit On
Option Strict On

Imports System.Data.SqlServerCe

Public Class QuotationParticularsEditForm
    Dim masterconpath As String = BillingData.GetConnectionString()
    Dim masterconobj As New SqlCeConnection(masterconpath)
    Friend _pendingMessage As String = String.Empty
    Friend _isDirty As Boolean = False
    Dim _areaquantity As Boolean = False
    Dim _doubleclickbtndiscount As Boolean = False
    Dim _doubleclickbtnsalepric As Boolean = False
    Dim presentproductreturnpolicy As String = String.Empty
    Dim presentitemid As String = String.Empty
    ''' <summary>
    ''' Set to True when the unit moves to list index 1 and the sale price is captured in _olduom.
    ''' It is reset to False whenever the unit text is set by code, so that loaded values never
    ''' count as a user switch.
    ''' </summary>
    Dim After_Changing_Uom_Bydefault_SalePrice_Reset As Boolean = False
    ''' <summary>
    ''' Holds the sale price as it stood before the unit moved to list index 1, so it can be
    ''' restored on return to index 0.
    ''' </summary>
    Dim _olduom As Decimal = 0
    Friend SERIAL_SEARCH_ACTIVE As Boolean = False
    Friend SEARCH_SERIAL_KEY As String = String.Empty
    ''' <summary>
    ''' The three lookup fills run before show_clicked_item_details. That order lets the row's unit,
    ''' tax and cess texts land on combos that are already bound, instead of being cleared by a
    ''' later DataSource assignment.
    ''' </summary>
    Private Sub frmeditquotationparticulars_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        ' Under Defaults.ShowLogo the unit combo is disabled and drawn in Simple style, so the
        ' unit shown here only changes through code.
        If Defaults.ShowLogo Then
            Me.UnitComboBox.Enabled = False
            Me.UnitComboBox.DropDownStyle = ComboBoxStyle.Simple
        End If

        ' Defaults.ShowRate decides whether the sale price can be typed and whether its calculator
        ' button is offered.
        If Defaults.ShowRate Then
            Me.SalePriceTextBox.ReadOnly = False
            Me.SalePriceCalcButton.Visible = True
        Else
            Me.SalePriceCalcButton.Visible = False
            Me.SalePriceTextBox.ReadOnly = True
        End If
        Me.SalePriceSignLabel.Text = Defaults.CurrencySymbol
        Me.TotalSignLabel.Text = Defaults.CurrencySymbol
        Me.MrpSignLabel.Text = Defaults.CurrencySymbol
        fetch_unit_value_insertin_cmbbox()
        fetc_tax_value_insertin_cmbbox()
        fetch_cess_value_insertin_cmbbox()

        ' The two bill-type checks overlap: any type other than "GST" reaches the Else at the end
        ' and has both combos disabled, so tax and cess open up only for GST bills, and then only
        ' per the DashboardForm flags.
        If QuotationForm._selectedBillType = "Non GST" OrElse
           QuotationForm._selectedBillType = "Bill of Supply" Then
            Me.CessComboBox.Enabled = False
            Me.CessComboBox.TabStop = False
            Me.CessComboBox.Text = ""

            Me.TaxComboBox.Enabled = False
            Me.TaxComboBox.TabStop = False
        End If
        If QuotationForm._selectedBillType = "GST" Then
            If DashboardForm.ItemTaxEditable Then
                Me.TaxComboBox.Enabled = True
                Me.TaxComboBox.TabStop = True
            Else
                Me.TaxComboBox.Enabled = False
                Me.TaxComboBox.TabStop = False
            End If
            ' Enabling cess here leaves TabStop as the designer set it; only the disabled paths
            ' set it explicitly.
            If DashboardForm.GstCessEnabled Then
                Me.CessComboBox.Enabled = True
            Else
                Me.CessComboBox.Enabled = False
                Me.CessComboBox.TabStop = False
            End If
        Else
            Me.CessComboBox.Enabled = False
            Me.CessComboBox.TabStop = False
            Me.TaxComboBox.Enabled = False
            Me.TaxComboBox.TabStop = False
        End If
        ' Runs last so that the row's values go into controls that are already bound and
        ' configured.
        show_clicked_item_details()
        Me.QtyTextBox.Focus()
    End Sub

    ''' <summary>
    ''' Clearing Text after binding stops the first cess rate from showing as selected until the
    ''' row's own rate is loaded.
    ''' </summary>
    Private Sub fetch_cess_value_insertin_cmbbox()
        Me.CessComboBox.ValueMember = "CessRate"
        Me.CessComboBox.DisplayMember = "CessRate"
        Dim cesslist As DataTable
        cesslist = BillingData.LoadLookupTable("cessrates")
        Me.CessComboBox.DataSource = cesslist
        Me.CessComboBox.Text = ""
    End Sub
    Private Sub fetch_unit_value_insertin_cmbbox()
        Me.UnitComboBox.ValueMember = "UnitName"
        Me.UnitComboBox.DisplayMember = "UnitName"
        Dim unitlist As DataTable
        unitlist = BillingData.LoadLookupTable("unit")
        Me.UnitComboBox.DataSource = unitlist
        ' The handler is detached while Text is cleared, so this change by code cannot capture a
        ' sale price into _olduom or restore one from it.
        RemoveHandler Me.UnitComboBox.SelectedIndexChanged, AddressOf cmbuom_SelectedIndexChanged
        Me.UnitComboBox.Text = ""
        After_Changing_Uom_Bydefault_SalePrice_Reset = False
        AddHandler Me.UnitComboBox.SelectedIndexChanged, AddressOf cmbuom_SelectedIndexChanged
    End Sub
    Private Sub fetc_tax_value_insertin_cmbbox()
        Me.TaxComboBox.ValueMember = "IGSTRate"
        Me.TaxComboBox.DisplayMember = "IGSTRate"
        Dim taxlist As DataTable
        taxlist = BillingData.LoadLookupTable("taxrates")
        Me.TaxComboBox.DataSource = taxlist
        Me.TaxComboBox.Text = ""
    End Sub

    ''' <summary>
    ''' Copies the selected row into the controls. It reads UIUoM and UIQty, the unit and quantity
    ''' as last typed, rather than UoM and Qty, which save may hold in the item's first unit.
    ''' </summary>
    Private Sub show_clicked_item_details()
        presentitemid = QuotationForm.dtItems.Rows(QuotationForm.SelectedRowIndex)("ItemId").ToString
        Me.ProductNameLabel.Text = QuotationForm.dtItems.Rows(QuotationForm.SelectedRowIndex)("ItemName").ToString
        Me.SalePriceTextBox.Text = QuotationForm.dtItems.Rows(QuotationForm.SelectedRowIndex)("SalePrice").ToString
        Me.TotalPriceTextBox.Text = QuotationForm.dtItems.Rows(QuotationForm.SelectedRowIndex)("Totalprice").ToString
        ' Setting the discount fires txtproddisc_TextChanged before the quantity is loaded, which
        ' can set the total to 0.00 for a moment.
        Me.DiscountTextBox.Text = QuotationForm.dtItems.Rows(QuotationForm.SelectedRowIndex)("DiscountPercent").ToString
        Me.DescriptionTextBox.Text = QuotationForm.dtItems.Rows(QuotationForm.SelectedRowIndex)("Description").ToString
        ' Detached again so that loading the row's unit is not treated as a user switch between
        ' units.
        RemoveHandler Me.UnitComboBox.SelectedIndexChanged, AddressOf cmbuom_SelectedIndexChanged
        Me.UnitComboBox.Text = QuotationForm.dtItems.Rows(QuotationForm.SelectedRowIndex)("UIUoM").ToString
        After_Changing_Uom_Bydefault_SalePrice_Reset = False
        AddHandler Me.UnitComboBox.SelectedIndexChanged, AddressOf cmbuom_SelectedIndexChanged
        ' Setting the quantity fires txtqty_TextChanged. When the quantity is positive, that
        ' overwrites the Totalprice loaded above with quantity × price less discount, so the total
        ' shown is recomputed from the row rather than taken from it.
        Me.QtyTextBox.Text = QuotationForm.dtItems.Rows(QuotationForm.SelectedRowIndex)("UIQty").ToString
        Me.MrpTextBox.Text = QuotationForm.dtItems.Rows(QuotationForm.SelectedRowIndex)("MRP").ToString
        ' A zero MRP is shown blank, and save turns a blank back into "0".
        If Val(Me.MrpTextBox.Text) = 0 Then
            Me.MrpTextBox.Text = ""
        End If
        ' Tax and cess are loaded only for GST bills. Otherwise the combos stay blank, so save
        ' keeps the product's own tax rates and writes a blank CessRate.
        If QuotationForm._selectedBillType = "GST" Then
            Me.CessComboBox.Text = QuotationForm.dtItems.Rows(QuotationForm.SelectedRowIndex)("CessRate").ToString
            Me.TaxComboBox.Text = QuotationForm.dtItems.Rows(QuotationForm.SelectedRowIndex)("IgstRate").ToString
        End If
    End Sub

    ''' <summary>
    ''' Nothing is written to the row unless every required field passes, because all the writing
    ''' sits in the Else branch below.
    ''' </summary>
    Private Sub btnsave_Click(sender As Object, e As EventArgs) Handles SaveButton.Click
        Dim itemname As String
        Dim itemuom As String
        Dim itemqty As String
        Dim itemsaleprice As String
        Dim itemdisc As String
        Dim itemtotalprice As String
        Dim itemdesc As String
        Dim itemname_and_description_intext As String
        Dim discountedPrice As String
        Dim itemmrp As String
        Dim itemcess As String
        Dim itemuom_forinnercalculation As String
        Dim itemqty_forinnercalculation As String

        itemname = Me.ProductNameLabel.Text
        ' itemuom and itemqty may be replaced by converted values below. The _forinnercalculation
        ' copies keep what was typed, and they are saved as UIUoM and UIQty so the form reloads
        ' exactly that.
        itemuom = Trim(Me.UnitComboBox.Text)
        itemqty = Trim(Me.QtyTextBox.Text)
        itemsaleprice = Trim(Me.SalePriceTextBox.Text)
        itemdisc = Trim(Me.DiscountTextBox.Text)
        itemtotalprice = Trim(Me.TotalPriceTextBox.Text)
        itemdesc = Trim(Me.DescriptionTextBox.Text)
        itemname_and_description_intext = String.Empty
        discountedPrice = String.Empty
        itemmrp = Trim(Me.MrpTextBox.Text)
        itemcess = Trim(Me.CessComboBox.Text)
        itemuom_forinnercalculation = Trim(Me.UnitComboBox.Text)
        itemqty_forinnercalculation = Trim(Me.QtyTextBox.Text)

        ' Val reads only the leading numeric part of the text, so "12abc" counts as 12. Sale price
        ' and quantity must both be greater than zero.
        If itemname = "" OrElse itemqty = "" OrElse itemuom = "" OrElse itemsaleprice = "" OrElse
                        itemtotalprice = "" OrElse CDec(Val(itemsaleprice)) <= 0 OrElse CDec(Val(itemqty)) <= 0 Then
            If itemuom = "" Then
                Me.UnitErrorIcon.Visible = True
            Else
                Me.UnitErrorIcon.Visible = False
            End If
            If itemqty = "" OrElse CDec(Val(itemqty)) <= 0 Then
                Me.QtyErrorIcon.Visible = True
            Else
                Me.QtyErrorIcon.Visible = False
            End If
            If itemsaleprice = "" OrElse CDec(Val(itemsaleprice)) <= 0 Then
                Me.SalePriceErrorIcon.Visible = True
            Else
                Me.SalePriceErrorIcon.Visible = False
            End If
            ' The warning box and early exit appear only when ConfirmActions is set. In either
            ' case the error icons mark the failing fields and the row stays unchanged.
            If DashboardForm.ConfirmActions Then
                MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        Else
            Me.UnitErrorIcon.Visible = False
            Me.QtyErrorIcon.Visible = False
            Me.SalePriceErrorIcon.Visible = False
            Dim item_managemnetdetail = presentitemid
            BillingData.IsSerialTracked(item_managemnetdetail)
            ' The category (tested against "Apparel" and "Footwear") and the product type (tested
            ' against "Product") select the price-limit tax override further down.
            Dim itemcategory = BillingData.GetProductType(item_managemnetdetail)
            Dim briefdetailtype As String = BillingData.GetProductTypeById(item_managemnetdetail)
            Dim igstrate, cgstrate, sgstrate As String
            ' Under Defaults.ShowLogo, a quantity typed in the item's second unit is stored in the
            ' item's first unit that the line holds. It is divided by the conversion factor and rounded to 3
            ' places, so 25 with a factor of 12 gives 2.083. A factor of 0 or non-numeric text
            ' leaves the quantity unchanged.
            If Defaults.ShowLogo And Me.UnitComboBox.Text = BillingData.GetSecondUnit(item_managemnetdetail) Then
                itemuom = QuotationForm.dtItems.Rows(QuotationForm.SelectedRowIndex)("UoM").ToString
                Dim item_conversion_factor = BillingData.GetConversionFactor(item_managemnetdetail)
                If Val(item_conversion_factor) > 0 Then
                    itemqty = CStr(Math.Round((Val(itemqty) / Val(item_conversion_factor)), 3))
                End If
            End If
            ' The Description column is always saved. The text is added to ItemNameDescription on
            ' a new line only when Defaults.ShowBarcode is on or the item's print-description
            ' setting is on.
            If Trim(Me.DescriptionTextBox.Text) = "" Then
                itemname_and_description_intext = itemname

            Else
                If Defaults.ShowBarcode Then
                    itemname_and_description_intext = itemname & Environment.NewLine & itemdesc
                Else
                    If AppUtilities.IsPrintDescEnabled(item_managemnetdetail) = True Then
                        itemname_and_description_intext = itemname & Environment.NewLine & itemdesc
                    Else
                        itemname_and_description_intext = itemname
                    End If
                End If
            End If

            ' discountedPrice is the per-unit price after discount, used only for the price-limit test
            ' below. For example, 1000 at 10% gives 900.00. A blank or zero discount uses the sale
            ' price as is.
            If itemdisc = String.Empty OrElse Val(itemdisc) = 0 Then
                discountedPrice = itemsaleprice
            Else
                Dim calculated_pricef As Decimal
                calculated_pricef = CDec(Val(itemsaleprice) * Val(itemdisc) / 100)
                calculated_pricef = CDec(Val(itemsaleprice) - calculated_pricef)
                discountedPrice = CStr(Decimal.Round(calculated_pricef, 2))
            End If
            '''''''CALCULATING ITEM TAX
            Dim taxrates As String() = BillingData.GetProductTaxRatesById(presentitemid)
            ' The rates array is read in the order CGST, SGST, IGST.
            cgstrate = taxrates(0)
            sgstrate = taxrates(1)
            igstrate = taxrates(2)
            ' A typed tax rate replaces the product's IGST, and CGST and SGST each get half,
            ' rounded to 2 places: 18 gives 9 and 9, and 5 gives 2.5 and 2.5. A blank combo keeps
            ' the product rates.
            If DashboardForm.ItemTaxEditable = True Then
                If Me.TaxComboBox.Text <> "" Then
                    igstrate = Trim(Me.TaxComboBox.Text)
                    cgstrate = CStr(Math.Round(Val(igstrate) / 2, 2))
                    sgstrate = cgstrate
                End If
            End If
            '''''''''''''END CALCULATING ITEM TAX

            If briefdetailtype = "Product" Then
                If itemcategory = "Apparel" AndAlso Not DashboardForm.ApparelPriceLimit = String.Empty AndAlso Val(discountedPrice) <= Val(DashboardForm.ApparelPriceLimit) Then
                    igstrate = DashboardForm.ApparelTaxRate
                    cgstrate = CStr(Math.Round(Val(DashboardForm.ApparelTaxRate) / 2, 2))
                    sgstrate = cgstrate
                ElseIf itemcategory = "Footwear" AndAlso Not DashboardForm.FootwearPriceLimit = String.Empty AndAlso Val(discountedPrice) <= Val(DashboardForm.FootwearPriceLimit) Then
                    igstrate = DashboardForm.FootwearTaxRate
                    cgstrate = CStr(Math.Round(Val(DashboardForm.FootwearTaxRate) / 2, 2))
                    sgstrate = cgstrate
                End If
            End If
            ' UoM and Qty hold the possibly converted values. TotalPrice is taken from the text
            ' box as the handlers last computed it, not recomputed here.
            QuotationForm.dtItems.Rows(QuotationForm.SelectedRowIndex)("UoM") = itemuom
            QuotationForm.dtItems.Rows(QuotationForm.SelectedRowIndex)("Qty") = itemqty
            QuotationForm.dtItems.Rows(QuotationForm.SelectedRowIndex)("SalePrice") = itemsaleprice
            QuotationForm.dtItems.Rows(QuotationForm.SelectedRowIndex)("TotalPrice") = itemtotalprice
            QuotationForm.dtItems.Rows(QuotationForm.SelectedRowIndex)("CgstRate") = cgstrate
            QuotationForm.dtItems.Rows(QuotationForm.SelectedRowIndex)("sgstRate") = sgstrate
            QuotationForm.dtItems.Rows(QuotationForm.SelectedRowIndex)("IgstRate") = igstrate
            QuotationForm.dtItems.Rows(QuotationForm.SelectedRowIndex)("DiscountPercent") = itemdisc
            QuotationForm.dtItems.Rows(QuotationForm.SelectedRowIndex)("Description") = itemdesc
            QuotationForm.dtItems.Rows(QuotationForm.SelectedRowIndex)("ItemNameDescription") = itemname_and_description_intext
            ' A positive MRP is stored as a number; anything else is stored as the text "0".
            If Val(itemmrp) > 0 Then
                QuotationForm.dtItems.Rows(QuotationForm.SelectedRowIndex)("MRP") = Val(itemmrp)
            Else
                QuotationForm.dtItems.Rows(QuotationForm.SelectedRowIndex)("MRP") = "0"
            End If
            QuotationForm.dtItems.Rows(QuotationForm.SelectedRowIndex)("CessRate") = itemcess
            QuotationForm.dtItems.Rows(QuotationForm.SelectedRowIndex)("UIUoM") = itemuom_forinnercalculation
            QuotationForm.dtItems.Rows(QuotationForm.SelectedRowIndex)("UIQty") = itemqty_forinnercalculation
            ' The grid is refreshed from the edited row before this form closes.
            QuotationForm.RefreshGrid()
            QuotationForm.Focus()
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' The total is quantity × price minus the discount percent of that product. For example, 3 ×
    ''' 250 at 10% gives 750 − 75 = 675. A quantity of zero or less shows 0 straight away.
    ''' </summary>
    Private Sub txtqty_TextChanged(sender As Object, e As EventArgs) Handles QtyTextBox.TextChanged
        Dim saleamount As Decimal = 0
        If Val(QtyTextBox.Text) <= 0 Then
            TotalPriceTextBox.Text = AppUtilities.FormatAmount(saleamount)
            Exit Sub
        End If

        saleamount = CDec(Val(QtyTextBox.Text) * Val(SalePriceTextBox.Text))

        Dim discountamount As Decimal = 0
        If Val(DiscountTextBox.Text) > 0 Then
            discountamount = CDec((saleamount * Val(DiscountTextBox.Text)) / 100)
        End If
        saleamount = saleamount - discountamount

        TotalPriceTextBox.Text = AppUtilities.FormatAmount(saleamount)
    End Sub

    ''' <summary>
    ''' This repeats the quantity handler's formula with rounding to 2 places first. The three
    ''' TextChanged handlers must stay in step, or the total will depend on which field was edited
    ''' last.
    ''' </summary>
    Private Sub txtsaleprice_TextChanged(sender As Object, e As EventArgs) Handles SalePriceTextBox.TextChanged
        Dim saleamount As Decimal = 0
        If Val(QtyTextBox.Text) <= 0 Then
            TotalPriceTextBox.Text = AppUtilities.FormatAmount(Decimal.Round(saleamount, 2))
            Exit Sub
        End If

        saleamount = CDec(Val(QtyTextBox.Text) * Val(SalePriceTextBox.Text))

        Dim discountamount As Decimal = 0
        If Val(DiscountTextBox.Text) > 0 Then
            discountamount = CDec((saleamount * Val(DiscountTextBox.Text)) / 100)
        End If
        saleamount = saleamount - discountamount

        TotalPriceTextBox.Text = AppUtilities.FormatAmount(Decimal.Round(saleamount, 2))
    End Sub

    ''' <summary>
    ''' A discount above 100 is clamped to "100". Assigning Text runs this handler again, which then
    ''' sees 100 and carries on. The caret is moved to the end because the assignment resets it.
    ''' </summary>
    Private Sub txtproddisc_TextChanged(sender As Object, e As EventArgs) Handles DiscountTextBox.TextChanged
        If Val(DiscountTextBox.Text) > 100 Then
            DiscountTextBox.Text = "100"
            DiscountTextBox.Select(DiscountTextBox.Text.Length, 0)
        End If

        Dim saleamount As Decimal = 0
        If Val(QtyTextBox.Text) <= 0 Then
            TotalPriceTextBox.Text = AppUtilities.FormatAmount(Decimal.Round(saleamount, 2))
            Exit Sub
        End If

        saleamount = CDec(Val(QtyTextBox.Text) * Val(SalePriceTextBox.Text))

        Dim discountamount As Decimal = 0
        If Val(DiscountTextBox.Text) > 0 Then
            discountamount = CDec((saleamount * Val(DiscountTextBox.Text)) / 100)
        End If
        saleamount = saleamount - discountamount

        TotalPriceTextBox.Text = AppUtilities.FormatAmount(Decimal.Round(saleamount, 2))
    End Sub


    ''' <summary>
    ''' A cess value above 999 is replaced with "0".
    ''' </summary>
    Private Sub txtcessrate_TextChanged(sender As Object, e As EventArgs) Handles CessComboBox.TextChanged
        If Val(CessComboBox.Text) > 999 Then
            CessComboBox.Text = "0"
            CessComboBox.Select(CessComboBox.Text.Length, 0)
        End If
    End Sub
    ''' <summary>
    ''' DescriptionLabel acts as a placeholder over the description box: it hides while the box has
    ''' focus or text and shows again when the box is left empty.
    ''' </summary>
    Private Sub txtproddesc_GotFocus(sender As Object, e As EventArgs) Handles DescriptionTextBox.GotFocus
        Me.DescriptionLabel.Visible = False
    End Sub

    Private Sub txtproddesc_LostFocus(sender As Object, e As EventArgs) Handles DescriptionTextBox.LostFocus
        If Trim(Me.DescriptionTextBox.Text).Length > 0 Then
            Me.DescriptionLabel.Visible = False
        Else
            Me.DescriptionLabel.Visible = True
        End If
    End Sub

    Private Sub lbldescription_Click(sender As Object, e As EventArgs) Handles DescriptionLabel.Click
        Me.DescriptionLabel.Visible = False
        Me.DescriptionTextBox.Focus()
    End Sub
    Private Sub txtproddesc_TextChanged(sender As Object, e As EventArgs) Handles DescriptionTextBox.TextChanged
        If Me.DescriptionTextBox.Text.Length > 0 Then
            Me.DescriptionLabel.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Allows digits, control keys and a single dot, with at most two digits after the dot when the
    ''' caret is past it. For example, "12.5" gives 4 − 2 = 2 and a digit is accepted; "12.50" gives
    ''' 3 and it is refused.
    ''' </summary>
    Private Sub txtproddisc_KeyPress(sender As Object, e As KeyPressEventArgs) Handles DiscountTextBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso
           Not Char.IsControl(e.KeyChar) AndAlso
           e.KeyChar <> "." Then
            e.Handled = True
        End If
        If Me.DiscountTextBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If
        If Me.DiscountTextBox.Text.Contains(".") AndAlso
            Char.IsNumber(e.KeyChar) AndAlso
            Me.DiscountTextBox.SelectionStart > Me.DiscountTextBox.Text.IndexOf(".") AndAlso
           (Me.DiscountTextBox.Text.Length - (Me.DiscountTextBox.Text.IndexOf("."))) = 3 Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' With decimal quantities on, up to three decimals are allowed. This limit test ignores the
    ''' caret, so once three decimals are present no digit is accepted anywhere in the box; "1.250"
    ''' gives 5 − 1 = 4. With decimals off, only digits and control keys are allowed.
    ''' </summary>
    Private Sub txtqty_KeyPress(sender As Object, e As KeyPressEventArgs) Handles QtyTextBox.KeyPress
        If DashboardForm.DecimalQuantityEnabled = True Then 'allow to enter decimal value in quantity field
            If Not Char.IsNumber(e.KeyChar) AndAlso
            Not Char.IsControl(e.KeyChar) AndAlso
            e.KeyChar <> "." Then
                e.Handled = True
            End If
            If Me.QtyTextBox.Text.Contains(".") And e.KeyChar = "." Then
                e.Handled = True
            End If
            If Me.QtyTextBox.Text.Contains(".") AndAlso
                Char.IsNumber(e.KeyChar) AndAlso
               (Me.QtyTextBox.Text.Length - (Me.QtyTextBox.Text.IndexOf("."))) = 4 Then
                e.Handled = True
                Exit Sub
            End If

        Else
            If Not Char.IsNumber(e.KeyChar) AndAlso
            Not Char.IsControl(e.KeyChar) Then
                e.Handled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same two-decimal rule as the discount box.
    ''' </summary>
    Private Sub txtsaleprice_KeyPress(sender As Object, e As KeyPressEventArgs) Handles SalePriceTextBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso
           Not Char.IsControl(e.KeyChar) AndAlso
           e.KeyChar <> "." Then
            e.Handled = True
        End If
        If Me.SalePriceTextBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If
        If Me.SalePriceTextBox.Text.Contains(".") AndAlso
            Char.IsNumber(e.KeyChar) AndAlso
            Me.SalePriceTextBox.SelectionStart > Me.SalePriceTextBox.Text.IndexOf(".") AndAlso
           (Me.SalePriceTextBox.Text.Length - (Me.SalePriceTextBox.Text.IndexOf("."))) = 3 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Escape closes the form without writing anything back to the row.
    ''' </summary>
    Private Sub frmaddquotationparticular_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            QuotationForm.Focus()
            Me.Close()
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' The sale price calculator opens only when a product is shown and QuotationForm.CmbType has
    ''' index 1. The product name and an edit marker are put into DashboardForm.DocumentType and
    ''' DocumentNumber before the modal dialog opens.
    ''' </summary>
    Private Sub btnsalepricecal_Click(sender As Object, e As EventArgs) Handles SalePriceCalcButton.Click
        If Me.ProductNameLabel.Text <> "" And QuotationForm.CmbType.SelectedIndex = 1 Then
            Me.SalePriceTextBox.Focus()
            If Val(Me.SalePriceTextBox.Text) >= 0 Then
                DashboardForm.DocumentType = Me.ProductNameLabel.Text
                DashboardForm.DocumentNumber = "Quotation Particular Edit"
                Dim salepricecalform As New SalePriceForm
                salepricecalform.ShowDialog(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' When direct_disctaxincusive is set and a percent is given, the price is divided by 1 +
    ''' percent/100: 118 at 18 gives 118 / 1.18 = 100.00. discpercent must be numeric text, since
    ''' CDec raises an exception on anything else. Otherwise the price is only normalised, so
    ''' "0120.50" becomes "120.5". Writing the text box recomputes the total through its TextChanged
    ''' handler.
    ''' </summary>
    Friend Sub ApplyCalculatedSalePrice(saleprice As String, discpercent As String, direct_disctaxincusive As Boolean)
        If Me.ProductNameLabel.Text <> "" Then
            If Trim(saleprice) <> "" Then
                If direct_disctaxincusive = True Then
                    If discpercent <> "" Then
                        Dim cal_nested_salepric_usinggdiscperc As Decimal
                        cal_nested_salepric_usinggdiscperc = CDec(discpercent) / 100
                        cal_nested_salepric_usinggdiscperc = cal_nested_salepric_usinggdiscperc + 1
                        cal_nested_salepric_usinggdiscperc = CDec(Val(saleprice)) / cal_nested_salepric_usinggdiscperc
                        Me.SalePriceTextBox.Text = AppUtilities.FormatAmount(CDec(Format(cal_nested_salepric_usinggdiscperc, "0.00")))
                    Else
                        Me.SalePriceTextBox.Text = CStr(CDec(Val(saleprice)))
                    End If
                Else
                    Me.SalePriceTextBox.Text = CStr(CDec(Val(saleprice)))
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The discount calculator opens only when the current sale price is above zero.
    ''' </summary>
    Private Sub btndiscountcal_Click(sender As Object, e As EventArgs) Handles DiscountCalcButton.Click
        If Me.ProductNameLabel.Text <> "" And Trim(Me.SalePriceTextBox.Text) <> "" Then
            Me.DiscountTextBox.Focus()
            If Val(Me.SalePriceTextBox.Text) > 0 Then
                DashboardForm.DocumentNumber = "Quotation Particular Edit"
                Dim othermoredisccalcform As New DiscountCalculatorForm
                othermoredisccalcform.ShowDialog(Me)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Sets the discount to the given amount as a percentage of the current sale price, for example
    ''' 20 against 200 gives 10.00. Nothing changes unless the given value is below the current
    ''' price. The new text fires txtproddisc_TextChanged, which recomputes the total.
    ''' </summary>
    Friend Sub ApplyDiscountFromSalePrice(saleprice As String)
        If Trim(saleprice) <> "" And Trim(Me.SalePriceTextBox.Text) <> "" Then
            If Val(Me.SalePriceTextBox.Text) > 0 AndAlso Val(saleprice) < Val(Me.SalePriceTextBox.Text) Then
                Dim disc_perc As Decimal = 0
                disc_perc = CDec(Val(saleprice) / Val(Me.SalePriceTextBox.Text) * 100)
                Me.DiscountTextBox.Text = Format(disc_perc, "0.00")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same two-decimal key rule, applied to the editable cess text.
    ''' </summary>
    Private Sub cmbcess_KeyPress(sender As Object, e As KeyPressEventArgs) Handles CessComboBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso
           Not Char.IsControl(e.KeyChar) AndAlso
           e.KeyChar <> "." Then
            e.Handled = True
        End If
        If Me.CessComboBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If
        If Me.CessComboBox.Text.Contains(".") AndAlso
            Char.IsNumber(e.KeyChar) AndAlso
            Me.CessComboBox.SelectionStart > Me.CessComboBox.Text.IndexOf(".") AndAlso
           (Me.CessComboBox.Text.Length - (Me.CessComboBox.Text.IndexOf("."))) = 3 Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' A positive cess typed with a leading dot gets a leading zero, so ".5" becomes "0.5".
    ''' </summary>
    Private Sub cmbcess_Leave(sender As Object, e As EventArgs) Handles CessComboBox.Leave
        If Val(Me.CessComboBox.Text) > 0 Then
            If Trim(Me.CessComboBox.Text).StartsWith(".") Then
                Me.CessComboBox.Text = "0" + Trim(Me.CessComboBox.Text)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Same two-decimal key rule for a typed tax rate.
    ''' </summary>
    Private Sub cmbitemtax_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TaxComboBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso
           Not Char.IsControl(e.KeyChar) AndAlso
           e.KeyChar <> "." Then
            e.Handled = True
        End If
        If Me.TaxComboBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If
        If Me.TaxComboBox.Text.Contains(".") AndAlso
            Char.IsNumber(e.KeyChar) AndAlso
            Me.TaxComboBox.SelectionStart > Me.TaxComboBox.Text.IndexOf(".") AndAlso
           (Me.TaxComboBox.Text.Length - (Me.TaxComboBox.Text.IndexOf("."))) = 3 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Under Defaults.ShowLogo, the first move to list index 1 stores the current sale price and
    ''' sets the flag. A later return to index 0 restores that price. The flag stays True after a
    ''' restore, so moving back to index 1 does not capture a new price until the unit is reloaded
    ''' by code. The indices follow the row order of the unit lookup table.
    ''' </summary>
    Private Sub cmbuom_SelectedIndexChanged(sender As Object, e As EventArgs) Handles UnitComboBox.SelectedIndexChanged
        If Defaults.ShowLogo = True Then
            If Me.UnitComboBox.SelectedIndex = 0 AndAlso After_Changing_Uom_Bydefault_SalePrice_Reset = True Then
                Me.SalePriceTextBox.Text = CStr(_olduom)
            ElseIf Me.UnitComboBox.SelectedIndex = 1 AndAlso After_Changing_Uom_Bydefault_SalePrice_Reset = False Then
                _olduom = CDec(Val(Trim(Me.SalePriceTextBox.Text)))
                After_Changing_Uom_Bydefault_SalePrice_Reset = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same two-decimal key rule for MRP.
    ''' </summary>
    Private Sub txtmrp_KeyPress(sender As Object, e As KeyPressEventArgs) Handles MrpTextBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso
           Not Char.IsControl(e.KeyChar) AndAlso
           e.KeyChar <> "." Then
            e.Handled = True
        End If
        If Me.MrpTextBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If
        If Me.MrpTextBox.Text.Contains(".") AndAlso
            Char.IsNumber(e.KeyChar) AndAlso
            Me.MrpTextBox.SelectionStart > Me.MrpTextBox.Text.IndexOf(".") AndAlso
           (Me.MrpTextBox.Text.Length - (Me.MrpTextBox.Text.IndexOf("."))) = 3 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' The area calculator link is offered only for these exact unit texts. The match is
    ''' case-sensitive and is checked when the unit combo loses focus.
    ''' </summary>
    Private Sub cmbuom_Leave(sender As Object, e As EventArgs) Handles UnitComboBox.Leave
        If UnitComboBox.Text = "SQY" OrElse UnitComboBox.Text = "SQM" OrElse UnitComboBox.Text = "SQF" OrElse UnitComboBox.Text = "SQFT" OrElse UnitComboBox.Text = "SQ FT" Then
            Me.AreaCalculatorLink.Visible = True
        Else
            Me.AreaCalculatorLink.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' The product name and edit marker are put into DashboardForm before the area calculator opens
    ''' as a modal dialog.
    ''' </summary>
    Private Sub LinkAreaCalculator_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles AreaCalculatorLink.LinkClicked
        DashboardForm.DocumentType = Me.ProductNameLabel.Text
        DashboardForm.DocumentNumber = "Quotation Particular Edit"
        Dim areaquantitylin As New AreaCalculatorForm
        areaquantitylin.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' The quantity becomes length × width × count, rounded to 2 places: 2.5 × 4 × 3 gives 30.
    ''' Setting it by code bypasses the quantity key filter but still recomputes the total. Nothing
    ''' happens if length or width is blank.
    ''' </summary>
    Friend Sub ApplyAreaCalculation(length As String, width As String, totalqty As String, dispaly_item_description_as_dimension As Boolean)
        If Trim(length) <> "" And Trim(width) <> "" Then
            Me.QtyTextBox.Text = AppUtilities.FormatAmount(CDec(Math.Round(Val(length) * Val(width) * Val(totalqty), 2)))
            If dispaly_item_description_as_dimension = True Then
                With Me
                    ' "SQF", "SQY" and "SQM" get unit words in the description. Any other unit,
                    ' including "SQFT" and "SQ FT", falls to the plain "length x width" form.
                    Select Case .UnitComboBox.Text
                        Case "SQF"
                            .DescriptionTextBox.Text = "Dimension/Size : " + length + " FT x " + width + " FT" & "   Quantity : " + totalqty
                        Case "SQY"
                            .DescriptionTextBox.Text = "Dimension/Size : " + length + " YARD x " + width + " YARD" & "   Quantity : " + totalqty
                        Case "SQM"
                            .DescriptionTextBox.Text = "Dimension/Size : " + length + " METRE x " + width + " METRE" & "   Quantity : " + totalqty
                        Case Else
                            .DescriptionTextBox.Text = "Dimension/Size : " + length + " x " + width & "   Quantity : " + totalqty
                    End Select
                End With
            Else
                ' When the dimension flag is off, any existing description is cleared rather than
                ' kept.
                Me.DescriptionTextBox.Text = ""
            End If
            Me.QtyTextBox.Focus()
        End If
    End Sub
End Class
