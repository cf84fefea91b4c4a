' Edits one line of the purchase order held in PurchaseOrderForm.ItemsTable, at the row given by
' PurchaseOrderForm.selectedrowindex. On load it fills the unit, cess and tax lookups, enables or
' disables the tax fields by order type and dashboard flags, and then copies the row's values into
' the controls. While the user edits, the quantity, price and discount handlers recompute the
' total as quantity times price less the discount percent, and KeyPress handlers limit what can be
' typed. Saving validates the fields, works out the item text and the CGST, SGST and IGST rates,
' writes them back into the same row, and asks the parent to refresh before closing.
Imports System.Data.SqlServerCe

Public Class PurchaseParticularEditForm
    Dim sqlcon As String = BillingData.GetConnectionString()
    Dim condb As New SqlCeConnection(sqlcon)
    Dim cancel, shownloaded As Boolean
    Friend selectedrowindex As Integer = 0
    Private Sub frmeditpoparticular_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Takes the icon of the running executable so the dialog shows the application's own icon.
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        PurchasePriceCurrencyLabel.Text = Defaults.CurrencySymbol 'rupee sign added to purchase price
        AmountCurrencyLabel.Text = Defaults.CurrencySymbol 'rupee sign added to total price

        ' The lookups must be bound before fillselectedrow runs, because each fill clears the
        ' combo text that fillselectedrow later sets.
        fillunit()
        fillcess()
        filltax()

        ' When Defaults.ShowLogo is set, the unit stays as loaded from the row and the combo shows
        ' as a plain text box.
        If Defaults.ShowLogo = True Then
            UnitOfMeasureComboBox.Enabled = False
            UnitOfMeasureComboBox.DropDownStyle = ComboBoxStyle.Simple
        End If

        ' Cess and tax are locked for these order types, and the cess text is cleared. Any type
        ' other than "GST" also falls into the Else branch below, so it ends up with the same
        ' combos disabled.
        If PurchaseOrderForm.sOType = "Non GST" OrElse PurchaseOrderForm.sOType = "Bill of Supply" Then
            CessComboBox.Enabled = False
            CessComboBox.TabStop = False
            CessComboBox.Text = ""
            ItemTaxComboBox.Enabled = False
            ItemTaxComboBox.TabStop = False
        End If

        If PurchaseOrderForm.sOType = "GST" Then

            ' For GST orders, the tax rate can be overridden by hand only when the dashboard
            ' allows it. The save logic checks the same flag.
            If DashboardForm.ItemTaxEditable Then
                ItemTaxComboBox.Enabled = True
                ItemTaxComboBox.TabStop = True
            Else
                ItemTaxComboBox.Enabled = False
                ItemTaxComboBox.TabStop = False
            End If

            If DashboardForm.GstCessEnabled Then
                ' Only Enabled is set here, so the cess combo keeps whatever TabStop the designer
                ' gave it.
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

        ' Copying the row runs last, after the combos are bound and enabled or disabled.
        fillselectedrow()
        QuantityTextBox.Focus()
    End Sub

    ''' <summary>
    ''' ValueMember and DisplayMember are set before DataSource so the binding uses the right
    ''' column. Blanking Text undoes the automatic selection of the first lookup row.
    ''' </summary>
    Private Sub fillunit()
        UnitOfMeasureComboBox.ValueMember = "UnitName"
        UnitOfMeasureComboBox.DisplayMember = "UnitName"
        UnitOfMeasureComboBox.DataSource = BillingData.LoadLookupTable("unit")
        UnitOfMeasureComboBox.Text = ""
    End Sub

    Private Sub fillcess()
        CessComboBox.ValueMember = "CessRate"
        CessComboBox.DisplayMember = "CessRate"
        CessComboBox.DataSource = BillingData.LoadLookupTable("cessrates")
        CessComboBox.Text = ""
    End Sub

    Private Sub filltax()
        ItemTaxComboBox.ValueMember = "IGSTRate"
        ItemTaxComboBox.DisplayMember = "IGSTRate"
        ItemTaxComboBox.DataSource = BillingData.LoadLookupTable("taxrates")
        ItemTaxComboBox.Text = ""
    End Sub

    ''' <summary>
    ''' ItemId of the row being edited, captured at load. Save uses it to look up the product type,
    ''' the default tax rates and the print-description setting.
    ''' </summary>
    Dim itemid As String = String.Empty

    Private Sub fillselectedrow()
        itemid = PurchaseOrderForm.ItemsTable.Rows(PurchaseOrderForm.selectedrowindex)("ItemId").ToString


        ProductNameLabel.Text = PurchaseOrderForm.ItemsTable.Rows(PurchaseOrderForm.selectedrowindex)("ItemName").ToString
        UnitOfMeasureComboBox.Text = PurchaseOrderForm.ItemsTable.Rows(PurchaseOrderForm.selectedrowindex)("UoM").ToString
        QuantityTextBox.Text = PurchaseOrderForm.ItemsTable.Rows(PurchaseOrderForm.selectedrowindex)("Qty").ToString
        ' Setting the price fires txtpurchaseprice_TextChanged, which recomputes the total from
        ' the quantity already copied and a still-empty discount. The next assignment then
        ' replaces that total with the stored one, so the order of these assignments matters.
        PurchasePriceTextBox.Text = AppUtilities.FormatAmount(Val(PurchaseOrderForm.ItemsTable.Rows(PurchaseOrderForm.selectedrowindex)("PurchasePrice").ToString))
        TotalPriceTextBox.Text = PurchaseOrderForm.ItemsTable.Rows(PurchaseOrderForm.selectedrowindex)("Totalprice").ToString
        DiscountTextBox.Text = PurchaseOrderForm.ItemsTable.Rows(PurchaseOrderForm.selectedrowindex)("DiscountPercent").ToString
        DescriptionTextBox.Text = PurchaseOrderForm.ItemsTable.Rows(PurchaseOrderForm.selectedrowindex)("Description").ToString


        ' Cess and IGST are loaded only for GST orders. For other types those combos stay blank
        ' from the fill methods.
        If PurchaseOrderForm.sOType = "GST" Then
            CessComboBox.Text = PurchaseOrderForm.ItemsTable.Rows(PurchaseOrderForm.selectedrowindex)("CessRate").ToString
            ItemTaxComboBox.Text = PurchaseOrderForm.ItemsTable.Rows(PurchaseOrderForm.selectedrowindex)("IgstRate").ToString
        End If
    End Sub

    Private Sub btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveButton.Click

        Dim itemname As String = ProductNameLabel.Text
        ' Price and total pass through Val, so blank or non-numeric text becomes "0". A blank
        ' total is therefore caught by the zero check in the validation below.
        Dim qty As String = Trim(QuantityTextBox.Text)
        Dim uom As String = Trim(UnitOfMeasureComboBox.Text)
        Dim purchaseprice As String = Val(Trim(PurchasePriceTextBox.Text)).ToString
        Dim totalprice As String = Val(Trim(TotalPriceTextBox.Text)).ToString


        Dim particularid As String = itemid

        Dim itemfolder As String = BillingData.GetProductType(particularid)
        Dim itemsubtype As String = BillingData.GetProductTypeById(itemid)
        Dim itemdiscount As String = Trim(DiscountTextBox.Text)
        ' Val turns a blank cess into 0, so the row receives "0" rather than an empty string.
        Dim itemcess As String = Val(Trim(CessComboBox.Text))
        Dim description As String = Trim(DescriptionTextBox.Text)

        Dim itemnamedescription As String = String.Empty
        Dim cgstrate, sgstrate, igstrate As String
        Dim str() As String

        ' The confirmation is asked before validation, so a user who answers Yes can still be
        ' stopped by missing fields.
        If DashboardForm.ConfirmActions Then
            If MessageBox.Show(String.Format("Are you sure to update particular?", String.Empty), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                Return
            End If
        End If

        ' Unit and quantity must be present, and the quantity and total must be non-zero. Each
        ' error icon is set on its own so every failing field is marked at once. For example, a
        ' quantity of "0" gives Val 0 and shows the quantity icon.
        If qty = "" OrElse uom = "" OrElse purchaseprice = "" OrElse totalprice = "" OrElse Val(totalprice) = 0.0 OrElse Val(qty) = 0.0 Then

            If uom = "" Then
                UnitErrorIcon.Visible = True
            Else
                UnitErrorIcon.Visible = False
            End If

            If qty = "" OrElse Val(qty) = 0.0 Then
                QuantityErrorIcon.Visible = True
            Else
                QuantityErrorIcon.Visible = False
            End If

            If purchaseprice = "" Then
                PurchasePriceErrorIcon.Visible = True
            Else
                PurchasePriceErrorIcon.Visible = False
            End If

            If totalprice = "" OrElse Val(totalprice) = 0.0 Then
                AmountErrorIcon.Visible = True
            Else
                AmountErrorIcon.Visible = False
            End If

            MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        Else
            ' Clears any icons left over from an earlier failed save.
            UnitErrorIcon.Visible = False
            QuantityErrorIcon.Visible = False
            PurchasePriceErrorIcon.Visible = False
            AmountErrorIcon.Visible = False

            ' The description is appended on a new line only when barcodes are shown or the
            ' product allows printing descriptions. Otherwise the item text is the name alone. The
            ' Description column is written in either case.
            If Trim(DescriptionTextBox.Text) = "" Then
                itemnamedescription = itemname
            Else
                If Defaults.ShowBarcode Then
                    itemnamedescription = itemname + Environment.NewLine + description
                Else
                    If AppUtilities.IsPrintDescEnabled(particularid) Then
                        itemnamedescription = itemname + Environment.NewLine + description
                    Else
                        itemnamedescription = itemname
                    End If
                End If
            End If

            ' Default rates for the product: index 0 is CGST, 1 is SGST, 2 is IGST.
            str = BillingData.GetProductTaxRatesById(particularid)
            cgstrate = str(0)
            sgstrate = str(1)
            igstrate = str(2)


            ' A hand-entered IGST rate replaces the defaults and is split evenly, rounded to two
            ' places. For example, 12 gives CGST 6 and SGST 6. For non-GST orders the combo is
            ' blank, so this step is skipped.
            If DashboardForm.ItemTaxEditable AndAlso ItemTaxComboBox.Text <> "" Then
                igstrate = Trim(ItemTaxComboBox.Text)
                cgstrate = Math.Round(Val(igstrate) / 2, 2)
                sgstrate = cgstrate
            End If


            ' The price-limit rule runs last, so it overrides both the product defaults and any
            ' hand-entered rate. It compares the per-unit purchase price, not the total. For
            ' example, with a limit of "1000", a price of 999.50 gets the folder rate and 1000.01
            ' does not. An empty limit string turns the rule off.
            If itemsubtype = "Product" Then

                If itemfolder = "Apparel" AndAlso DashboardForm.ApparelPriceLimit <> String.Empty AndAlso Val(Trim(PurchasePriceTextBox.Text)) <= Val(DashboardForm.ApparelPriceLimit) Then       'For Apparel Folder

                    igstrate = DashboardForm.ApparelTaxRate
                    cgstrate = Math.Round(Val(DashboardForm.ApparelTaxRate) / 2, 2)
                    sgstrate = cgstrate

                ElseIf itemfolder = "Footwear" AndAlso DashboardForm.FootwearPriceLimit <> String.Empty AndAlso Val(Trim(PurchasePriceTextBox.Text)) <= Val(DashboardForm.FootwearPriceLimit) Then       'For Footwear Folder

                    igstrate = DashboardForm.FootwearTaxRate
                    cgstrate = Math.Round(Val(DashboardForm.FootwearTaxRate) / 2, 2)
                    sgstrate = cgstrate

                End If
            End If

            ' Writes back into the same row that was read at load. ItemId and ItemName are left
            ' unchanged.
            PurchaseOrderForm.ItemsTable.Rows(PurchaseOrderForm.selectedrowindex)("UoM") = uom
            PurchaseOrderForm.ItemsTable.Rows(PurchaseOrderForm.selectedrowindex)("Qty") = qty
            PurchaseOrderForm.ItemsTable.Rows(PurchaseOrderForm.selectedrowindex)("PurchasePrice") = purchaseprice
            PurchaseOrderForm.ItemsTable.Rows(PurchaseOrderForm.selectedrowindex)("TotalPrice") = totalprice
            PurchaseOrderForm.ItemsTable.Rows(PurchaseOrderForm.selectedrowindex)("CgstRate") = cgstrate
            PurchaseOrderForm.ItemsTable.Rows(PurchaseOrderForm.selectedrowindex)("sgstRate") = sgstrate
            PurchaseOrderForm.ItemsTable.Rows(PurchaseOrderForm.selectedrowindex)("IgstRate") = igstrate
            PurchaseOrderForm.ItemsTable.Rows(PurchaseOrderForm.selectedrowindex)("DiscountPercent") = itemdiscount
            PurchaseOrderForm.ItemsTable.Rows(PurchaseOrderForm.selectedrowindex)("CessRate") = itemcess
            PurchaseOrderForm.ItemsTable.Rows(PurchaseOrderForm.selectedrowindex)("Description") = description
            PurchaseOrderForm.ItemsTable.Rows(PurchaseOrderForm.selectedrowindex)("ItemNameDescription") = itemnamedescription

            ' The parent rebinds its grid and recomputes its totals from the changed row.
            PurchaseOrderForm.RefreshItemGrid()
            ' Focus goes back to the order form before this dialog closes.
            PurchaseOrderForm.Focus()
            Me.Close()

        End If
    End Sub

    ''' <summary>
    ''' Allows only digits, control keys and a single decimal point. Once two digits follow the
    ''' point, more digits are refused only when the caret is after the point. For example, in
    ''' "12.34", Length 5 minus IndexOf 2 gives 3, so a fifth digit there is blocked while digits
    ''' before the point are still accepted.
    ''' </summary>
    Private Sub txtpurchaseprice_keypress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles PurchasePriceTextBox.KeyPress
        If Char.IsNumber(e.KeyChar) = False AndAlso Char.IsControl(e.KeyChar) = False AndAlso e.KeyChar <> "." Then
            e.Handled = True
        End If

        If PurchasePriceTextBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If

        If PurchasePriceTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso PurchasePriceTextBox.SelectionStart > PurchasePriceTextBox.Text.IndexOf(".") Then
            If PurchasePriceTextBox.Text.Length - PurchasePriceTextBox.Text.IndexOf(".") = 3 Then
                e.Handled = True
            End If

        End If

    End Sub

    ''' <summary>
    ''' Same input rules as the purchase price. Any value typed here is overwritten whenever
    ''' quantity, price or discount is recalculated.
    ''' </summary>
    Private Sub txttotalprice_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TotalPriceTextBox.KeyPress
        If Char.IsNumber(e.KeyChar) = False AndAlso Char.IsControl(e.KeyChar) = False AndAlso e.KeyChar <> "." Then
            e.Handled = True
        End If

        If TotalPriceTextBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If

        If TotalPriceTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso TotalPriceTextBox.SelectionStart > TotalPriceTextBox.Text.IndexOf(".") Then
            If TotalPriceTextBox.Text.Length - TotalPriceTextBox.Text.IndexOf(".") = 3 Then
                e.Handled = True
            End If

        End If
    End Sub

    ''' <summary>
    ''' DescriptionPlaceholderLabel sits over the description box as a hint. It hides when the box
    ''' gets focus, gets text or the label is clicked.
    ''' </summary>
    Private Sub txtproddesc_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DescriptionTextBox.GotFocus
        DescriptionPlaceholderLabel.Visible = False
    End Sub

    ''' <summary>
    ''' The hint comes back only if the box holds nothing but whitespace when focus leaves.
    ''' </summary>
    Private Sub txtproddesc_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DescriptionTextBox.LostFocus
        If Trim(DescriptionTextBox.Text).Length > 0 Then
            DescriptionPlaceholderLabel.Visible = False
        Else
            DescriptionPlaceholderLabel.Visible = True
        End If
        Return
    End Sub

    ''' <summary>
    ''' Clicking the hint label passes focus on to the description box.
    ''' </summary>
    Private Sub lbldescription_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DescriptionPlaceholderLabel.Click
        DescriptionPlaceholderLabel.Visible = False
        DescriptionTextBox.Focus()
    End Sub

    Private Sub txtproddesc_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DescriptionTextBox.TextChanged
        If DescriptionTextBox.Text.Length > 0 Then
            DescriptionPlaceholderLabel.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Recomputes only while the user is typing in the box, so setting the quantity at load does
    ''' not overwrite the stored total. For example, quantity 3, price 100 and discount 10 gives 300
    ''' minus 30, which is 270. A quantity of zero or less sets the total to 0.
    ''' </summary>
    Private Sub txtqty_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles QuantityTextBox.TextChanged
        If QuantityTextBox.Focused Then
            Dim totalprice As Decimal = 0

            If Val(QuantityTextBox.Text) <= 0 Then
                TotalPriceTextBox.Text = AppUtilities.FormatAmount(totalprice)
                Return
            End If

            totalprice = Val(QuantityTextBox.Text) * Val(PurchasePriceTextBox.Text)
            Dim totaldiscount As Decimal = 0
            If Val(DiscountTextBox.Text) > 0 Then
                totaldiscount = totalprice * Val(DiscountTextBox.Text) / 100
            End If

            totalprice = totalprice - totaldiscount

            TotalPriceTextBox.Text = AppUtilities.FormatAmount(Decimal.Round(totalprice, 2))
            TotalPriceTextBox.Text = AppUtilities.FormatAmount(totalprice)
        End If
    End Sub

    ''' <summary>
    ''' Unlike the quantity and discount handlers, this one has no focus check, so it also runs when
    ''' the price is set at load.
    ''' </summary>
    Private Sub txtpurchaseprice_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PurchasePriceTextBox.TextChanged
        Dim totalprice As Decimal = 0

        If Val(QuantityTextBox.Text) <= 0 Then
            TotalPriceTextBox.Text = AppUtilities.FormatAmount(totalprice)
            Return
        End If

        totalprice = Val(QuantityTextBox.Text) * Val(PurchasePriceTextBox.Text)
        Dim totaldiscount As Decimal = 0
        If Val(DiscountTextBox.Text) > 0 Then
            totaldiscount = totalprice * Val(DiscountTextBox.Text) / 100
        End If

        totalprice = totalprice - totaldiscount

        TotalPriceTextBox.Text = AppUtilities.FormatAmount(Decimal.Round(totalprice, 2))
        TotalPriceTextBox.Text = AppUtilities.FormatAmount(totalprice)
    End Sub

    ''' <summary>
    ''' Escape closes the dialog without saving, and Ctrl+S triggers the same path as the Save
    ''' button, including its confirmation and validation.
    ''' </summary>
    Private Sub frmeditpoparticular_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        ElseIf e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            SaveButton.PerformClick()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' With decimal quantities enabled, up to three digits may follow the point. This check ignores
    ''' the caret position, so once three decimals are present every further digit is refused,
    ''' wherever the caret is. Without decimal quantities only digits and control keys get through.
    ''' </summary>
    Private Sub txtqty_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles QuantityTextBox.KeyPress

        If DashboardForm.DecimalQuantityEnabled Then
            If Char.IsNumber(e.KeyChar) = False AndAlso Char.IsControl(e.KeyChar) = False AndAlso e.KeyChar <> "." Then
                e.Handled = True
            End If

            If QuantityTextBox.Text.Contains(".") And e.KeyChar = "." Then
                e.Handled = True
            End If

            If QuantityTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) Then
                If QuantityTextBox.Text.Length - QuantityTextBox.Text.IndexOf(".") = 4 Then
                    e.Handled = True
                    Return
                End If
            End If
        Else
            If Char.IsNumber(e.KeyChar) = False AndAlso Char.IsControl(e.KeyChar) = False Then
                e.Handled = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Sets the cancel flag and returns focus to the order form on every close, whether by Save,
    ''' Escape or the window button.
    ''' </summary>
    Private Sub frmeditpoparticular_FormClosing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        cancel = True
        PurchaseOrderForm.Focus()
    End Sub

    Private Sub frmeditpoparticular_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        shownloaded = True
    End Sub

    ''' <summary>
    ''' Entering an empty quantity box puts in a default quantity of 1.
    ''' </summary>
    Private Sub txtqty_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles QuantityTextBox.GotFocus
        If Trim(QuantityTextBox.Text) = "" Then
            QuantityTextBox.Text = "1"
        End If
    End Sub

    ''' <summary>
    ''' The discount percent follows the two-decimal rule used for the price fields.
    ''' </summary>
    Private Sub txtproddisc_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DiscountTextBox.KeyPress
        If Char.IsNumber(e.KeyChar) = False AndAlso Char.IsControl(e.KeyChar) = False AndAlso e.KeyChar <> "." Then
            e.Handled = True
        End If

        If DiscountTextBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If

        If DiscountTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso DiscountTextBox.SelectionStart > DiscountTextBox.Text.IndexOf(".") Then
            If DiscountTextBox.Text.Length - DiscountTextBox.Text.IndexOf(".") = 3 Then
                e.Handled = True
            End If

        End If
    End Sub

    ''' <summary>
    ''' Typed cess rates follow the same two-decimal rule. Choosing from the list is not limited.
    ''' </summary>
    Private Sub cmbcess_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CessComboBox.KeyPress
        If Char.IsNumber(e.KeyChar) = False AndAlso Char.IsControl(e.KeyChar) = False AndAlso e.KeyChar <> "." Then
            e.Handled = True
        End If

        If CessComboBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If

        If CessComboBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso CessComboBox.SelectionStart > CessComboBox.Text.IndexOf(".") Then
            If CessComboBox.Text.Length - CessComboBox.Text.IndexOf(".") = 3 Then
                e.Handled = True
            End If

        End If

    End Sub

    ''' <summary>
    ''' Adds a leading zero to a bare fraction, so ".5" becomes "0.5". A lone "." has Val 0 and is
    ''' left as it is.
    ''' </summary>
    Private Sub cmbcess_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CessComboBox.Leave
        If Val(CessComboBox.Text) > 0 AndAlso Trim(CessComboBox.Text).StartsWith(".") Then
            CessComboBox.Text = "0" + Trim(CessComboBox.Text)
        End If
    End Sub

    Private Sub txtproddisc_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DiscountTextBox.Leave
        If Val(DiscountTextBox.Text) > 0 AndAlso Trim(DiscountTextBox.Text).StartsWith(".") Then
            DiscountTextBox.Text = "0" + Trim(DiscountTextBox.Text)
        End If
    End Sub

    ''' <summary>
    ''' Recomputes the total only while the discount box has focus. A discount over 100 is set back
    ''' to "100" and the caret moves to the end. That change fires this handler again, which
    ''' recomputes with 100 and leaves a total of 0. For example, typing 150 ends with 100 and a
    ''' total of 0.
    ''' </summary>
    Private Sub txtproddisc_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DiscountTextBox.TextChanged
        If DiscountTextBox.Focused Then
            Dim totalprice As Decimal = 0
            Dim totaldiscount As Decimal = 0

            If Val(QuantityTextBox.Text) <= 0 Then
                TotalPriceTextBox.Text = AppUtilities.FormatAmount(Decimal.Round(totalprice, 2))
            Else
                totalprice = Val(QuantityTextBox.Text) * Val(PurchasePriceTextBox.Text)
                totaldiscount = 0
                If Val(DiscountTextBox.Text) > 0 Then
                    totaldiscount = totalprice * Val(DiscountTextBox.Text) / 100
                End If

                totalprice = totalprice - totaldiscount

                TotalPriceTextBox.Text = AppUtilities.FormatAmount(Decimal.Round(totalprice, 2))

            End If

            If Val(DiscountTextBox.Text) > 100 Then
                DiscountTextBox.Text = "100"
                DiscountTextBox.Select(DiscountTextBox.Text.Length, 0)
            End If

        End If
    End Sub

    ''' <summary>
    ''' A cess rate above 999 is reset to "0" rather than capped, so 1000 becomes 0.
    ''' </summary>
    Private Sub cmbcess_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CessComboBox.TextChanged
        If Val(CessComboBox.Text) > 999 Then
            CessComboBox.Text = "0"
            CessComboBox.Select(CessComboBox.Text.Length, 0)
        End If

    End Sub

    ''' <summary>
    ''' A typed IGST rate follows the same two-decimal rule. Save splits it into CGST and SGST.
    ''' </summary>
    Private Sub cmbitemtax_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ItemTaxComboBox.KeyPress
        If Char.IsNumber(e.KeyChar) = False AndAlso Char.IsControl(e.KeyChar) = False AndAlso e.KeyChar <> "." Then
            e.Handled = True
        End If

        If ItemTaxComboBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If

        If ItemTaxComboBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso ItemTaxComboBox.SelectionStart > ItemTaxComboBox.Text.IndexOf(".") Then
            If ItemTaxComboBox.Text.Length - ItemTaxComboBox.Text.IndexOf(".") = 3 Then
                e.Handled = True
            End If
        End If
    End Sub
End Class
