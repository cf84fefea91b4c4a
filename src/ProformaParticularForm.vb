' Edits one line of a proforma invoice. The line is the row at index TransactionCount of
' ProformaInvoiceForm.dtCloneTable. On load, the form sets up its controls from Defaults, from
' DashboardForm settings and from the invoice's tax mode, binds the unit, tax and cess lookup
' lists, and then copies the row into the controls. While the user edits, TextChanged handlers
' keep the total at quantity times price less the discount percent, and KeyPress handlers limit
' what can be typed. Save checks the fields, may convert a second-unit quantity to the unit at
' index 0, works out the CGST, SGST and IGST rates, writes the row back and refreshes the parent
' grid. Calculator dialogs are opened modally with this form as owner, and the Friend Apply/Update
' methods let other code push computed values into the fields.
Imports System.Data.SqlServerCe

Public Class ProformaParticularForm
    Dim applicationstring As String = BillingData.GetConnectionString()
    Dim connection As New SqlCeConnection(applicationstring)
    Friend _itemTitle As String = String.Empty
    Friend _isUpdating As Boolean = False
    Dim _isInitialized As Boolean = False
    Dim _isDirty As Boolean = False
    Dim _isSaved As Boolean = False
    Dim _selectedUnit As String = String.Empty
    Dim _itemId As String = String.Empty
    ''' <summary>
    ''' _priceStored and _storedSalePrice cache the sale price while the unit at index 1 is
    ''' selected, so it can be restored on return to index 0. Every programmatic reset of the unit
    ''' text clears _priceStored, so a stale price is never restored.
    ''' </summary>
    Dim _priceStored As Boolean = False
    ''' <summary>
    ''' Assigning Nothing to a Decimal gives 0.
    ''' </summary>
    Dim _storedSalePrice As Decimal = Nothing
    Friend SERIAL_SEARCH_ACTIVE As Boolean = False
    Friend SEARCH_SERIAL_KEY As String = String.Empty

    Private Sub frmperformashortcut_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        ' With Defaults.ShowLogo set, the user cannot change the unit. The same flag also gates
        ' the second-unit conversion in btnsave_Click and the price caching in
        ' cmbuom_SelectedIndexChanged.
        If Defaults.ShowLogo = True Then
            UnitComboBox.Enabled = False
            UnitComboBox.DropDownStyle = ComboBoxStyle.Simple

        End If
        ' Defaults.ShowRate decides whether the price can be typed directly and whether the sale
        ' price calculator button is offered.
        If Defaults.ShowRate = True Then
            SalePriceTextBox.ReadOnly = False
            SalePriceCalcButton.Visible = True
        Else
            SalePriceCalcButton.Visible = False
            SalePriceTextBox.ReadOnly = True
        End If
        SalePriceCurrencyLabel.Text = Defaults.CurrencySymbol
        TotalCurrencyLabel.Text = Defaults.CurrencySymbol
        MrpCurrencyLabel.Text = Defaults.CurrencySymbol

        ' The lists must be bound before fillfields runs, because each Set routine clears the
        ' combo text after binding. Run in the other order, the unit, cess and tax values loaded
        ' from the row would be blanked.
        Call SetComboBoxuom()
        Call SetComboBoxItemtaxrate()
        Call setcomboboxcessrate()

        ' Non GST and Bill of Supply invoices carry no item tax or cess, so both combos are locked
        ' and the cess text is cleared.
        If My.Forms.ProformaInvoiceForm._ratetaxinclusive = "Non GST" OrElse My.Forms.ProformaInvoiceForm._ratetaxinclusive = "Bill of Supply" Then
            CessComboBox.Enabled = False
            CessComboBox.TabStop = False
            CessComboBox.Text = ""
            ItemTaxComboBox.Enabled = False
            ItemTaxComboBox.TabStop = False
        End If

        ' Under GST, the tax rate can be edited only when DashboardForm.ItemTaxEditable is set,
        ' and cess only when GstCessEnabled is set. Any other mode falls to the Else branch, where
        ' both stay locked.
        If My.Forms.ProformaInvoiceForm._ratetaxinclusive = "GST" Then


            If My.Forms.DashboardForm.ItemTaxEditable = True Then
                ItemTaxComboBox.Enabled = True
                ItemTaxComboBox.TabStop = True
            Else
                ItemTaxComboBox.Enabled = False
                ItemTaxComboBox.TabStop = False
            End If
            If My.Forms.DashboardForm.GstCessEnabled = True Then
                CessComboBox.Enabled = True
            Else
                CessComboBox.Enabled = False
                CessComboBox.TabStop = False
            End If
        Else
            CessComboBox.Enabled = False
            CessComboBox.TabStop = False
            ItemTaxComboBox.Enabled = False
            ItemTaxComboBox.TabStop = False
        End If

        fillfields()

    End Sub

    ''' <summary>
    ''' The handler is detached around the text reset so that clearing the unit cannot cache or
    ''' restore a price.
    ''' </summary>
    Private Sub SetComboBoxuom()
        UnitComboBox.ValueMember = "UnitName"
        UnitComboBox.DisplayMember = "UnitName"
        UnitComboBox.DataSource = BillingData.LoadLookupTable("unit")
        RemoveHandler UnitComboBox.SelectedIndexChanged, AddressOf cmbuom_SelectedIndexChanged
        UnitComboBox.Text = ""
        _priceStored = False
        AddHandler UnitComboBox.SelectedIndexChanged, AddressOf cmbuom_SelectedIndexChanged
    End Sub


    Private Sub setcomboboxcessrate()

        CessComboBox.ValueMember = "CessRate"
        CessComboBox.DisplayMember = "CessRate"
        CessComboBox.DataSource = BillingData.LoadLookupTable("cessrates")
        CessComboBox.Text = ""

    End Sub
    Private Sub SetComboBoxItemtaxrate()

        ' Only the IGST rate is listed. On save, CGST and SGST are derived as half of it.
        ItemTaxComboBox.ValueMember = "IGSTRate"
        ItemTaxComboBox.DisplayMember = "IGSTRate"
        ItemTaxComboBox.DataSource = BillingData.LoadLookupTable("taxrates")
        ItemTaxComboBox.Text = ""

    End Sub

    ''' <summary>
    ''' Reads every value from the same row, at index TransactionCount, so that row must exist. The
    ''' UI columns UIQty and UIUoM are shown rather than Qty and UoM, so the user sees the quantity
    ''' in the unit they entered, not the converted one.
    ''' </summary>
    Private Sub fillfields()


        _itemId = My.Forms.ProformaInvoiceForm.dtCloneTable.Rows(My.Forms.ProformaInvoiceForm.TransactionCount)("ItemId").ToString
        ProductNameLabel.Text = My.Forms.ProformaInvoiceForm.dtCloneTable.Rows(My.Forms.ProformaInvoiceForm.TransactionCount)("ItemName").ToString
        QtyTextBox.Text = My.Forms.ProformaInvoiceForm.dtCloneTable.Rows(My.Forms.ProformaInvoiceForm.TransactionCount)("UIQty").ToString
        SalePriceTextBox.Text = My.Forms.ProformaInvoiceForm.dtCloneTable.Rows(My.Forms.ProformaInvoiceForm.TransactionCount)("SalePrice").ToString
        TotalPriceTextBox.Text = My.Forms.ProformaInvoiceForm.dtCloneTable.Rows(My.Forms.ProformaInvoiceForm.TransactionCount)("Totalprice").ToString
        ' Setting text from code raises TextChanged. When the discount text changes here,
        ' txtproddisc_TextChanged recomputes the total just loaded from the loaded quantity, price
        ' and discount.
        DiscountTextBox.Text = My.Forms.ProformaInvoiceForm.dtCloneTable.Rows(My.Forms.ProformaInvoiceForm.TransactionCount)("DiscountPercent").ToString
        DescriptionTextBox.Text = My.Forms.ProformaInvoiceForm.dtCloneTable.Rows(My.Forms.ProformaInvoiceForm.TransactionCount)("Description").ToString
        ' The handler is detached so that loading the saved unit does not trigger price caching.
        RemoveHandler UnitComboBox.SelectedIndexChanged, AddressOf cmbuom_SelectedIndexChanged
        UnitComboBox.Text = My.Forms.ProformaInvoiceForm.dtCloneTable.Rows(My.Forms.ProformaInvoiceForm.TransactionCount)("UIUoM").ToString
        _priceStored = False
        AddHandler UnitComboBox.SelectedIndexChanged, AddressOf cmbuom_SelectedIndexChanged
        MrpTextBox.Text = My.Forms.ProformaInvoiceForm.dtCloneTable.Rows(My.Forms.ProformaInvoiceForm.TransactionCount)("MRP").ToString
        ' An MRP of 0, or text that Val reads as 0, is shown as an empty box.
        If Val(MrpTextBox.Text) = 0.0 Then
            MrpTextBox.Text = ""
        End If

        ' Cess and tax rates are only loaded under GST. In other modes the tax combo stays blank,
        ' so the manual override in btnsave_Click never applies.
        If My.Forms.ProformaInvoiceForm._ratetaxinclusive = "GST" Then


            CessComboBox.Text = My.Forms.ProformaInvoiceForm.dtCloneTable.Rows(My.Forms.ProformaInvoiceForm.TransactionCount)("CessRate").ToString
            ItemTaxComboBox.Text = My.Forms.ProformaInvoiceForm.dtCloneTable.Rows(My.Forms.ProformaInvoiceForm.TransactionCount)("IgstRate").ToString
        End If

    End Sub


    Private Sub btnsave_Click(sender As Object, e As EventArgs) Handles SaveButton.Click

        ' quom and iqty may later be replaced by a converted unit and quantity. uiuom and uiqty
        ' keep exactly what the user typed, so the row stores both forms.
        Dim iname As String = ProductNameLabel.Text
        Dim quom As String = Trim(UnitComboBox.Text)
        Dim iqty As String = Trim(QtyTextBox.Text)
        Dim pri As String = Trim(SalePriceTextBox.Text)
        Dim disc As String = Trim(DiscountTextBox.Text)
        Dim total As String = Trim(TotalPriceTextBox.Text)
        Dim stitle As String = Trim(DescriptionTextBox.Text)
        Dim sitemd As String = String.Empty
        Dim stotal As String = String.Empty
        Dim mrp As String = Trim(MrpTextBox.Text)
        Dim cess As String = Trim(CessComboBox.Text)
        Dim uiuom As String = Trim(UnitComboBox.Text)
        Dim uiqty As String = Trim(QtyTextBox.Text)

        ' Val reads non-numeric text as 0, so text like "abc" in quantity or price fails the
        ' greater-than-zero checks just like an empty box.
        If iname = "" OrElse iqty = "" OrElse quom = "" OrElse pri = "" OrElse total = "" OrElse
                CDec(Val(pri)) <= 0 OrElse CDec(Val(iqty)) <= 0 Then
            If quom = "" Then
                UnitErrorIcon.Visible = True
            Else
                UnitErrorIcon.Visible = False
            End If
            If iqty = "" OrElse CDec(Val(iqty)) <= 0 Then
                QtyErrorIcon.Visible = True
            Else
                QtyErrorIcon.Visible = False
            End If
            If pri = "" OrElse CDec(Val(pri)) <= 0 Then
                SalePriceErrorIcon.Visible = True
            Else
                SalePriceErrorIcon.Visible = False
            End If

            ' The warning message appears only when ConfirmActions is set. The error icons are
            ' shown either way.
            If My.Forms.DashboardForm.ConfirmActions = True Then
                MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            Return
        Else
            UnitErrorIcon.Visible = False
            QtyErrorIcon.Visible = False
            SalePriceErrorIcon.Visible = False


            Dim idc As String = _itemId

            BillingData.IsSerialTracked(idc)
            Dim item_tax_type As String = BillingData.GetProductType(idc)
            Dim item_kind As String = BillingData.GetProductTypeById(idc)


            ' When the chosen unit is the product's second unit, the row stores the unit at index
            ' 0 of the unit list, and the quantity is divided by the conversion factor and rounded
            ' to 3 decimals. For example, 24 with a factor of 12 becomes 2. A factor that Val
            ' reads as 0 or less leaves the quantity unchanged.
            If Defaults.ShowLogo And UnitComboBox.Text = BillingData.GetSecondUnit(idc) Then
                quom = UnitComboBox.GetItemText(UnitComboBox.Items(0))
                Dim fetchabsolute As String = BillingData.GetConversionFactor(idc)
                If Val(fetchabsolute) > 0 Then
                    iqty = Math.Round(((Val(iqty)) / (Val(fetchabsolute))), 3)
                End If
            End If


            ' Builds ItemNameDescription. With no description it is the name alone. Otherwise,
            ' Defaults.ShowBarcode forces name plus a new line plus the description. Without that
            ' flag, AppUtilities.IsPrintDescEnabled decides for this item.
            If Trim(DescriptionTextBox.Text) = "" Then
                sitemd = iname
            Else
                If Defaults.ShowBarcode = True Then
                    sitemd = iname + Environment.NewLine + stitle
                Else
                    If AppUtilities.IsPrintDescEnabled(idc) = False Then
                        sitemd = iname
                    Else
                        sitemd = iname + Environment.NewLine + stitle
                    End If
                End If
            End If

            Dim sgst As String
            Dim cgst As String
            Dim igst As String

            ' stotal is the unit price after the discount. It is used only for the apparel and
            ' footwear thresholds below and is never written to the row. For example, a price of
            ' 1200 with 10 percent off gives 1200 − 120 = 1080.00.
            If disc = String.Empty OrElse Val(disc) = 0 Then
                stotal = pri
            Else
                Dim disc_amount As Decimal = Val(pri) * Val(disc) / 100
                disc_amount = Val(pri) - disc_amount
                stotal = Decimal.Round(disc_amount, 2)
            End If

            ' The rates array holds CGST, SGST and IGST in that order. These are the product's own
            ' rates and are used unless overridden below.
            Dim rates As String() = BillingData.GetProductTaxRatesById(idc)
            cgst = rates(0)
            sgst = rates(1)
            igst = rates(2)

            ' A rate picked in the combo replaces the product's rates. IGST takes the picked
            ' value, and CGST and SGST each take half of it, rounded to 2 decimals. For example,
            ' 18 gives 9 and 9.
            If My.Forms.DashboardForm.ItemTaxEditable = True Then
                If ItemTaxComboBox.Text <> "" Then
                    igst = Trim(ItemTaxComboBox.Text)
                    cgst = Math.Round((Val(igst) / 2), 2)
                    sgst = cgst
                End If

            End If

            ' For Product items of type Apparel or Footwear, the configured rate replaces both the
            ' product and the manual rate when the discounted unit price is at or below the limit.
            ' For example, with a limit of 1000, a stotal of 950 takes the configured rate, while
            ' 1080 keeps the earlier rates. An empty limit turns the rule off.
            If item_kind = "Product" Then
                If item_tax_type = "Apparel" Then
                    If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty Then
                        If Val(stotal) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                            igst = My.Forms.DashboardForm.ApparelTaxRate
                            cgst = Math.Round((Val(My.Forms.DashboardForm.ApparelTaxRate) / 2), 2)
                            sgst = cgst
                        End If
                    End If


                ElseIf item_tax_type = "Footwear" Then

                    If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty Then
                        If Val(stotal) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                            igst = My.Forms.DashboardForm.FootwearTaxRate
                            cgst = Math.Round((Val(My.Forms.DashboardForm.FootwearTaxRate) / 2), 2)
                            sgst = cgst
                        End If
                    End If

                End If

            End If


            ' UoM and Qty receive the possibly converted values, while UIUoM and UIQty receive
            ' them as entered. The total written is the text shown in the box, as formatted by the
            ' TextChanged handlers, and is not recomputed here. The discount is stored as the
            ' typed text.
            My.Forms.ProformaInvoiceForm.dtCloneTable.Rows(My.Forms.ProformaInvoiceForm.TransactionCount)("UoM") = quom
            My.Forms.ProformaInvoiceForm.dtCloneTable.Rows(My.Forms.ProformaInvoiceForm.TransactionCount)("Qty") = iqty
            My.Forms.ProformaInvoiceForm.dtCloneTable.Rows(My.Forms.ProformaInvoiceForm.TransactionCount)("SalePrice") = pri
            My.Forms.ProformaInvoiceForm.dtCloneTable.Rows(My.Forms.ProformaInvoiceForm.TransactionCount)("TotalPrice") = total
            My.Forms.ProformaInvoiceForm.dtCloneTable.Rows(My.Forms.ProformaInvoiceForm.TransactionCount)("CgstRate") = cgst
            My.Forms.ProformaInvoiceForm.dtCloneTable.Rows(My.Forms.ProformaInvoiceForm.TransactionCount)("sgstRate") = sgst
            My.Forms.ProformaInvoiceForm.dtCloneTable.Rows(My.Forms.ProformaInvoiceForm.TransactionCount)("IgstRate") = igst
            My.Forms.ProformaInvoiceForm.dtCloneTable.Rows(My.Forms.ProformaInvoiceForm.TransactionCount)("DiscountPercent") = disc
            My.Forms.ProformaInvoiceForm.dtCloneTable.Rows(My.Forms.ProformaInvoiceForm.TransactionCount)("Description") = stitle
            My.Forms.ProformaInvoiceForm.dtCloneTable.Rows(My.Forms.ProformaInvoiceForm.TransactionCount)("ItemNameDescription") = sitemd
            My.Forms.ProformaInvoiceForm.dtCloneTable.Rows(My.Forms.ProformaInvoiceForm.TransactionCount)("CessRate") = cess
            ' A blank or zero MRP is stored as "0", which fillfields shows again as an empty box.
            If Val(mrp) > 0.0 Then
                My.Forms.ProformaInvoiceForm.dtCloneTable.Rows(My.Forms.ProformaInvoiceForm.TransactionCount)("MRP") = Val(mrp)
            Else
                My.Forms.ProformaInvoiceForm.dtCloneTable.Rows(My.Forms.ProformaInvoiceForm.TransactionCount)("MRP") = "0"
            End If
            My.Forms.ProformaInvoiceForm.dtCloneTable.Rows(My.Forms.ProformaInvoiceForm.TransactionCount)("UIUoM") = uiuom
            My.Forms.ProformaInvoiceForm.dtCloneTable.Rows(My.Forms.ProformaInvoiceForm.TransactionCount)("UIQty") = uiqty

            ' The grid is refreshed only after every column is written, so it shows the finished
            ' row. Focus returns to the parent before this form closes.
            My.Forms.ProformaInvoiceForm.RefreshItemsGrid()
            My.Forms.ProformaInvoiceForm.Focus()
            Me.Close()


        End If
    End Sub

    ''' <summary>
    ''' The total is quantity × price − quantity × price × discount ÷ 100, rounded to 2 decimals.
    ''' For example, 3 × 250 = 750, and 10 percent off gives 750 − 75 = 675.00. A quantity of 0 or
    ''' less shows 0. This handler, the sale price handler and the discount handler share the same
    ''' formula, so editing any of the three fields refreshes the total.
    ''' </summary>
    Private Sub txtqty_TextChanged(sender As Object, e As EventArgs) Handles QtyTextBox.TextChanged
        Dim qty_price As Decimal = Nothing
        Dim quotient As Decimal = Nothing
        Dim total As Decimal = Decimal.Zero
        If (Val(QtyTextBox.Text) <= 0) Then
            TotalPriceTextBox.Text = AppUtilities.FormatAmount(Decimal.Round(total, 2))
        Else
            qty_price = Val(QtyTextBox.Text) * Val(SalePriceTextBox.Text)
            quotient = Decimal.Zero
            If Val(DiscountTextBox.Text) > 0.0 Then
                quotient = (qty_price * Val(DiscountTextBox.Text)) / 100

            End If
            total = qty_price - quotient
            TotalPriceTextBox.Text = AppUtilities.FormatAmount(Decimal.Round(total, 2))
        End If
    End Sub
    Private Sub txtsaleprice_TextChanged(sender As Object, e As EventArgs) Handles SalePriceTextBox.TextChanged
        Dim qty_price As Decimal = Nothing
        Dim quotient As Decimal = Nothing
        Dim total As Decimal = Decimal.Zero

        If (Val(QtyTextBox.Text) <= 0) Then
            TotalPriceTextBox.Text = AppUtilities.FormatAmount(Decimal.Round(total, 2))
        Else
            qty_price = Val(QtyTextBox.Text) * Val(SalePriceTextBox.Text)
            quotient = Decimal.Zero
            If Val(DiscountTextBox.Text) > 0.0 Then
                quotient = (qty_price * Val(DiscountTextBox.Text)) / 100

            End If
            total = qty_price - quotient
            TotalPriceTextBox.Text = AppUtilities.FormatAmount(Decimal.Round(total, 2))
        End If
    End Sub
    Private Sub txtproddisc_TextChanged(sender As Object, e As EventArgs) Handles DiscountTextBox.TextChanged

        ' A discount above 100 is set to 100, and the caret is moved back to the end because
        ' setting the text resets it. The new text raises this handler again, so the total is
        ' computed with 100 percent.
        If (Val(DiscountTextBox.Text) > 100) Then
            DiscountTextBox.Text = "100"
            DiscountTextBox.Select(DiscountTextBox.Text.Length, 0)
        End If
        Dim qty_price As Decimal = Nothing
        Dim quotient As Decimal = Nothing
        Dim total As Decimal = Decimal.Zero
        If (Val(QtyTextBox.Text) <= 0) Then
            TotalPriceTextBox.Text = AppUtilities.FormatAmount(Decimal.Round(total, 2))
        Else
            qty_price = Val(QtyTextBox.Text) * Val(SalePriceTextBox.Text)
            quotient = Decimal.Zero
            If Val(DiscountTextBox.Text) > 0.0 Then
                quotient = (qty_price * Val(DiscountTextBox.Text)) / 100

            End If
            total = qty_price - quotient
            TotalPriceTextBox.Text = AppUtilities.FormatAmount(Decimal.Round(total, 2))
        End If
    End Sub

    Private Sub txtproddesc_GotFocus(sender As Object, e As EventArgs) Handles DescriptionTextBox.GotFocus
        DescriptionLabel.Visible = False
    End Sub

    Private Sub txtproddesc_LostFocus(sender As Object, e As EventArgs) Handles DescriptionTextBox.LostFocus
        If (Trim(DescriptionTextBox.Text).Length > 0) Then
            DescriptionLabel.Visible = False
        Else
            DescriptionLabel.Visible = True
        End If
    End Sub

    Private Sub lbldescription_Click(sender As Object, e As EventArgs) Handles DescriptionLabel.Click
        DescriptionLabel.Visible = False
        DescriptionTextBox.Focus()
    End Sub

    Private Sub txtproddesc_TextChanged(sender As Object, e As EventArgs) Handles DescriptionTextBox.TextChanged
        If (DescriptionTextBox.Text.Length > 0) Then
            DescriptionLabel.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Allows digits, control keys and one decimal point, with at most two digits after it. For
    ''' "12.50", the length of 5 minus the dot index of 2 equals 3, so a further digit typed after
    ''' the dot is refused. Digits before the dot are still accepted.
    ''' </summary>
    Private Sub txtproddisc_KeyPress(sender As Object, e As KeyPressEventArgs) Handles DiscountTextBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso
            e.KeyChar <> "." Then
            e.Handled = True
        End If

        ' only allow one decimal point
        If DiscountTextBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If

        If DiscountTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso DiscountTextBox.SelectionStart > DiscountTextBox.Text.IndexOf(".") AndAlso DiscountTextBox.Text.Length - DiscountTextBox.Text.IndexOf(".") = 3 Then
            e.Handled = True
        End If

    End Sub
    Private Sub txtqty_KeyPress(sender As Object, e As KeyPressEventArgs) Handles QtyTextBox.KeyPress
        ' With decimal quantities on, up to three decimals are allowed, because the length minus
        ' the dot index must stay below 4. Unlike the price check, this one ignores the caret
        ' position, so once three decimals are present no digit is accepted anywhere. With decimal
        ' quantities off, only digits and control keys are accepted.
        If My.Forms.DashboardForm.DecimalQuantityEnabled = True Then


            If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso
                e.KeyChar <> "." Then
                e.Handled = True
            End If

            ' only allow one decimal point
            If QtyTextBox.Text.Contains(".") And e.KeyChar = "." Then
                e.Handled = True
            End If

            If QtyTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso QtyTextBox.Text.Length - QtyTextBox.Text.IndexOf(".") = 4 Then
                e.Handled = True
            End If

        Else
            If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
                e.Handled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Uses the same two-decimal rule as the discount box.
    ''' </summary>
    Private Sub txtsaleprice_KeyPress(sender As Object, e As KeyPressEventArgs) Handles SalePriceTextBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso
            e.KeyChar <> "." Then
            e.Handled = True
        End If

        ' only allow one decimal point
        If SalePriceTextBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If

        If SalePriceTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso SalePriceTextBox.SelectionStart > SalePriceTextBox.Text.IndexOf(".") AndAlso SalePriceTextBox.Text.Length - SalePriceTextBox.Text.IndexOf(".") = 3 Then
            e.Handled = True
        End If

    End Sub

    Private Sub frmperformashortcut_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        ' Escape closes the form without touching the row, so every edit is discarded.
        If e.KeyCode = Keys.Escape Then
            My.Forms.ProformaInvoiceForm.Focus()
            Me.Close()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' The calculator opens only when an item is loaded and the parent's type combo is at index 1.
    ''' The values on DashboardForm are set before the modal dialog is shown, so the dialog can read
    ''' them.
    ''' </summary>
    Private Sub btnsalepricecal_Click(sender As Object, e As EventArgs) Handles SalePriceCalcButton.Click
        If ProductNameLabel.Text <> "" And My.Forms.ProformaInvoiceForm.TypeComboBox.SelectedIndex = 1 Then
            SalePriceTextBox.Focus()
            If Val(SalePriceTextBox.Text) >= 0.0 Then

                My.Forms.DashboardForm.DocumentType = ProductNameLabel.Text
                My.Forms.DashboardForm.DocumentNumber = "Proforma Invoice Particular Edit"
                Dim frmcalc As New SalePriceForm
                frmcalc.ShowDialog(Me)
            End If


        End If
    End Sub
    ''' <summary>
    ''' When isprinottax is true and a tax rate is given, the gross price is treated as
    ''' tax-inclusive and reduced to the pre-tax price: gross ÷ (1 + rate ÷ 100), formatted to 2
    ''' decimals. For example, 1180 at 18 gives 1180 ÷ 1.18 = 1000.00. Otherwise the gross price is
    ''' used as it is. CDec throws on a non-numeric rate. Setting the price text then recomputes the
    ''' total through txtsaleprice_TextChanged.
    ''' </summary>
    Friend Sub ApplyCalculatedSalePrice(ByVal grossprice As String, ByVal taxrate As String, ByVal isprinottax As Boolean)
        If ProductNameLabel.Text <> "" Then
            If Trim(grossprice) <> "" Then
                If isprinottax = True Then
                    If taxrate <> "" Then
                        Dim toatlpercent As Decimal = Decimal.Divide(CDec(taxrate), 100)
                        toatlpercent = Decimal.Add(toatlpercent, Decimal.One)
                        toatlpercent = Decimal.Divide(Val(grossprice), toatlpercent)
                        SalePriceTextBox.Text = AppUtilities.FormatAmount(Format(toatlpercent, "0.00"))
                    Else
                        SalePriceTextBox.Text = CDec(Val(grossprice))
                    End If

                Else
                    SalePriceTextBox.Text = CDec(Val(grossprice))
                End If

            End If

        End If
    End Sub
    ''' <summary>
    ''' The discount calculator needs a sale price greater than 0, because
    ''' UpdateDiscountFromSalePrice divides by it.
    ''' </summary>
    Private Sub btndiscountcal_Click(sender As Object, e As EventArgs) Handles DiscountCalcButton.Click
        If ProductNameLabel.Text <> "" And Trim(SalePriceTextBox.Text) <> "" Then
            DiscountTextBox.Focus()
            If Val(SalePriceTextBox.Text) > 0.0 Then
                My.Forms.DashboardForm.DocumentNumber = "Proforma Invoice Particular Edit"
                Dim frmcalc As New DiscountCalculatorForm
                frmcalc.ShowDialog(Me)

            End If
        End If
    End Sub
    ''' <summary>
    ''' When the given amount is below the current sale price, the discount percent becomes amount ÷
    ''' price × 100. For example, 50 against 200 gives 25.00. An amount at or above the price leaves
    ''' the discount unchanged. The new discount text recomputes the total.
    ''' </summary>
    Friend Sub UpdateDiscountFromSalePrice(ByVal grossprice As String)
        If Trim(grossprice) <> "" And Trim(SalePriceTextBox.Text) <> "" AndAlso Val(SalePriceTextBox.Text) > 0.0 Then
            If Val(grossprice) < Val(SalePriceTextBox.Text) Then
                Dim discount As Decimal = Nothing
                discount = (Val(grossprice) / Val(SalePriceTextBox.Text) * 100)

                DiscountTextBox.Text = Format(discount, "0.00")
            End If

        End If
    End Sub

    ''' <summary>
    ''' Uses the same two-decimal rule as the price box, applied to the editable text of the cess
    ''' combo.
    ''' </summary>
    Private Sub txtcess_KeyPress(sender As Object, e As KeyPressEventArgs) Handles CessComboBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso
            e.KeyChar <> "." Then
            e.Handled = True
        End If

        ' only allow one decimal point
        If CessComboBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If

        If CessComboBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso CessComboBox.SelectionStart > CessComboBox.Text.IndexOf(".") AndAlso CessComboBox.Text.Length - CessComboBox.Text.IndexOf(".") = 3 Then
            e.Handled = True
        End If

    End Sub


    Private Sub txtcess_Leave(sender As Object, e As EventArgs) Handles CessComboBox.Leave
        ' A positive cess typed with a leading dot gets a zero in front, so ".5" becomes "0.5".
        If Val(CessComboBox.Text) > 0.0 Then
            If Trim(CessComboBox.Text).StartsWith(".") Then
                CessComboBox.Text = "0" + Trim(CessComboBox.Text)
            End If
        End If

    End Sub


    Private Sub txtcess_TextChanged(sender As Object, e As EventArgs) Handles CessComboBox.TextChanged

        ' A cess above 999 is reset to "0", and the caret is placed at the end.
        If (Val(CessComboBox.Text) > 999) Then

            CessComboBox.Text = "0"
            CessComboBox.Select(CessComboBox.Text.Length, 0)
        End If
    End Sub
    ''' <summary>
    ''' Uses the same two-decimal rule for a manually typed item tax rate.
    ''' </summary>
    Private Sub txtitemtax_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ItemTaxComboBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso
            e.KeyChar <> "." Then
            e.Handled = True
        End If

        ' only allow one decimal point
        If ItemTaxComboBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If

        If ItemTaxComboBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso ItemTaxComboBox.SelectionStart > ItemTaxComboBox.Text.IndexOf(".") AndAlso ItemTaxComboBox.Text.Length - ItemTaxComboBox.Text.IndexOf(".") = 3 Then
            e.Handled = True
        End If
    End Sub

    Private Sub cmbuom_SelectedIndexChanged(sender As Object, e As EventArgs) Handles UnitComboBox.SelectedIndexChanged
        ' This only works when Defaults.ShowLogo is set. Moving to the unit at index 1 stores the
        ' current price once. Returning to index 0 puts that stored price back. The stored price
        ' stays fixed until something clears _priceStored, so repeated switches keep restoring the
        ' first value.
        If Defaults.ShowLogo = True Then

            Select Case UnitComboBox.SelectedIndex
                Case 0
                    If _priceStored = True Then
                        SalePriceTextBox.Text = _storedSalePrice
                    End If
                Case 1

                    If _priceStored = False Then
                        _storedSalePrice = Val(Trim(SalePriceTextBox.Text))
                        _priceStored = True
                    End If
            End Select
        End If

    End Sub


    ''' <summary>
    ''' Uses the same two-decimal rule for the MRP.
    ''' </summary>
    Private Sub txtmrp_KeyPress(sender As Object, e As KeyPressEventArgs) Handles MrpTextBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso
            e.KeyChar <> "." Then
            e.Handled = True
        End If

        ' only allow one decimal point
        If MrpTextBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If

        If MrpTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso MrpTextBox.SelectionStart > MrpTextBox.Text.IndexOf(".") AndAlso MrpTextBox.Text.Length - MrpTextBox.Text.IndexOf(".") = 3 Then
            e.Handled = True
        End If
    End Sub
    Private Sub cmbuom_Leave(sender As Object, e As EventArgs) Handles UnitComboBox.Leave
        ' The area calculator link is offered only for the listed square-measure unit codes, and
        ' it is checked when focus leaves the unit list.
        If UnitComboBox.Text = "SQY" OrElse UnitComboBox.Text = "SQM" OrElse UnitComboBox.Text = "SQF" OrElse UnitComboBox.Text = "SQFT" OrElse UnitComboBox.Text = "SQ FT" Then
            AreaCalculatorLink.Visible = True
        Else
            AreaCalculatorLink.Visible = False
        End If
    End Sub


    Private Sub LinkAreaCalculator_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles AreaCalculatorLink.LinkClicked
        My.Forms.DashboardForm.DocumentType = ProductNameLabel.Text
        My.Forms.DashboardForm.DocumentNumber = "Proforma Invoice Particular Edit"
        Dim frmcalc As New AreaCalculatorForm
        frmcalc.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Quantity becomes the first dimension × the second dimension × uom, rounded to 2 decimals.
    ''' Here uom is used as a count. For example, 10 × 12 × 2 gives 240.00. Nothing happens if
    ''' either dimension is blank. The new quantity recomputes the total through txtqty_TextChanged.
    ''' </summary>
    Friend Sub ApplyAreaDimensions(ByVal areaquantity As String, ByVal areadimension As String, ByVal uom As String, ByVal isaddressadded As Boolean)
        If Trim(areaquantity) <> "" And Trim(areadimension) <> "" Then
            QtyTextBox.Text = AppUtilities.FormatAmount(Math.Round((Val(areaquantity) * Val(areadimension) * Val(uom)), 2))
            ' When isaddressadded is true, the description records the dimensions, with a unit
            ' word for SQF, SQY and SQM. SQFT and "SQ FT" fall to Case Else and get no unit word.
            ' When it is false, the description is cleared.
            If isaddressadded = True Then
                Select Case UnitComboBox.Text
                    Case "SQF"
                        DescriptionTextBox.Text = "Dimension/Size : " + areaquantity + " FT x " + areadimension + " FT " + "  " + "Quantity : " + uom
                    Case "SQY"
                        DescriptionTextBox.Text = "Dimension/Size : " + areaquantity + " YARD x " + areadimension + " YARD " + "  " + "Quantity : " + uom

                    Case "SQM"
                        DescriptionTextBox.Text = "Dimension/Size : " + areaquantity + " METRE x " + areadimension + " METRE " + "  " + "Quantity : " + uom
                    Case Else
                        DescriptionTextBox.Text = "Dimension/Size : " + areaquantity + " x " + areadimension + "   " + "Quantity : " + uom
                End Select

            Else
                DescriptionTextBox.Text = ""
            End If

            QtyTextBox.Focus()

        End If
    End Sub


End Class
