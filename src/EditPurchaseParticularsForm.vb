' Edits one line item of a purchase bill that lives in PurchaseEntryForm.ItemsTable. On load it
' fills the unit, cess and tax lookups and sets which tax controls are editable from the bill's
' Reference and the dashboard flags. It then copies the row at PurchaseEntryForm.SelectedRowIndex
' into the controls. While the user types, the quantity, price and discount handlers recompute the
' total box, and the KeyPress handlers limit the numeric boxes to digits, one point and a fixed
' number of decimals. Saving validates the fields, derives the discounted price and the
' CGST/SGST/IGST rates, writes them back into the same row and calls PurchaseEntryForm.BindItems
' before closing.
Imports System.ComponentModel
Imports System.Data.SqlServerCe

Public Class EditPurchaseParticularsForm
    Dim connstr As String = BillingData.GetConnectionString()
    Dim sqlconn As New SqlCeConnection(connstr)
    ''' <summary>
    ''' Set to True by the Closing handler.
    ''' </summary>
    Dim isformclosing As Boolean = False
    ''' <summary>
    ''' Set to True by the Shown handler once the form is first displayed.
    ''' </summary>
    Dim isredirectfrompurchasebill As Boolean = False
    Friend _selectedRowIndex As Integer = 0
    ''' <summary>
    ''' ItemId of the row being edited. callbindproduct captures it, and the save handler uses it to
    ''' look up the product type and the default tax rates.
    ''' </summary>
    Dim frmEditPurchaseParticularItemId As String = String.Empty

    Private Sub EditPurchaseParticularsForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        PriceSignLabel.Text = Defaults.CurrencySymbol
        AmountSignLabel.Text = Defaults.CurrencySymbol

        ' Each fill method clears its combo's text after binding, so all three run before
        ' callbindproduct writes the row's values into the combos. If they ran afterwards, those
        ' values would be wiped.
        Callfillunit()
        Callfillcess()
        Callfilltax()

        ' With Defaults.ShowLogo set, the unit combo is disabled and shown in simple style, so the
        ' bound unit text is visible but cannot be changed.
        If Defaults.ShowLogo Then
            UnitComboBox.Enabled = False
            UnitComboBox.DropDownStyle = ComboBoxStyle.Simple
        End If

        ' For a "Non GST" or "Bill of Supply" bill, cess and tax are locked and the cess text is
        ' blanked, so saving stores a cess of 0.
        If PurchaseEntryForm.Reference = "Non GST" OrElse PurchaseEntryForm.Reference = "Bill of Supply" Then
            CessComboBox.Enabled = False
            CessComboBox.TabStop = False
            CessComboBox.Text = ""
            TaxComboBox.Enabled = False
            TaxComboBox.TabStop = False
        End If

        ' Only a "GST" bill can unlock the tax and cess combos, each gated by its own dashboard
        ' flag. Every other Reference disables both. When cess is enabled, its TabStop is left at
        ' whatever the designer set.
        If PurchaseEntryForm.Reference = "GST" Then
            If DashboardForm.ItemTaxEditable Then
                TaxComboBox.Enabled = True
                TaxComboBox.TabStop = True
            Else
                TaxComboBox.Enabled = False
                TaxComboBox.TabStop = False
            End If

            If DashboardForm.GstCessEnabled Then
                CessComboBox.Enabled = True
            Else
                CessComboBox.Enabled = False
                CessComboBox.TabStop = False
            End If
        Else
            CessComboBox.Enabled = False
            CessComboBox.TabStop = False
            TaxComboBox.Enabled = False
            TaxComboBox.TabStop = False
        End If

        ' The controls are already configured at this point, so callbindproduct's text assignments
        ' land in their final state before focus goes to the quantity box.
        callbindproduct()
        QuantityBox.Focus()

    End Sub
    Private Sub Callfillunit()
        ' Both value and display use the UnitName column, so the combo text is the unit name that
        ' gets saved into the row's UoM column.
        UnitComboBox.ValueMember = "UnitName"
        UnitComboBox.DisplayMember = "UnitName"
        UnitComboBox.DataSource = BillingData.LoadLookupTable("unit")
        UnitComboBox.Text = ""
    End Sub

    Private Sub Callfillcess()
        'Fills cess rates in combobox
        CessComboBox.ValueMember = "CessRate"
        CessComboBox.DisplayMember = "CessRate"
        CessComboBox.DataSource = BillingData.LoadLookupTable("cessrates")
        CessComboBox.Text = ""
    End Sub

    Private Sub Callfilltax()
        ' The tax combo shows IGST rates. On save its text becomes the IGST rate, and CGST and
        ' SGST are each half of it.
        TaxComboBox.ValueMember = "IGSTRate"
        TaxComboBox.DisplayMember = "IGSTRate"
        TaxComboBox.DataSource = BillingData.LoadLookupTable("taxrates")
        TaxComboBox.Text = ""
    End Sub

    ''' <summary>
    ''' Reads the row at PurchaseEntryForm.SelectedRowIndex, which must exist in
    ''' PurchaseEntryForm.ItemsTable. The price box shows PriceBeforeDiscount, and Val turns a
    ''' non-numeric value into 0.
    ''' </summary>
    Private Sub callbindproduct()
        frmEditPurchaseParticularItemId = PurchaseEntryForm.ItemsTable.Rows(PurchaseEntryForm.SelectedRowIndex)("ItemId").ToString
        ProductNameLabel.Text = PurchaseEntryForm.ItemsTable.Rows(PurchaseEntryForm.SelectedRowIndex)("ItemName").ToString
        UnitComboBox.Text = PurchaseEntryForm.ItemsTable.Rows(PurchaseEntryForm.SelectedRowIndex)("UoM").ToString
        QuantityBox.Text = PurchaseEntryForm.ItemsTable.Rows(PurchaseEntryForm.SelectedRowIndex)("Qty").ToString
        PurchasePriceBox.Text = AppUtilities.FormatAmount(CDec(Val(PurchaseEntryForm.ItemsTable.Rows(PurchaseEntryForm.SelectedRowIndex)("PriceBeforeDiscount").ToString)))
        TotalPriceBox.Text = PurchaseEntryForm.ItemsTable.Rows(PurchaseEntryForm.SelectedRowIndex)("Totalprice").ToString
        DiscountBox.Text = PurchaseEntryForm.ItemsTable.Rows(PurchaseEntryForm.SelectedRowIndex)("DiscountPercent").ToString
        DescriptionBox.Text = PurchaseEntryForm.ItemsTable.Rows(PurchaseEntryForm.SelectedRowIndex)("Description").ToString
        ' Cess and tax are only loaded for GST bills; otherwise they keep the blank text set by
        ' the fill methods.
        If PurchaseEntryForm.Reference = "GST" Then
            CessComboBox.Text = PurchaseEntryForm.ItemsTable.Rows(PurchaseEntryForm.SelectedRowIndex)("CessRate").ToString
            TaxComboBox.Text = PurchaseEntryForm.ItemsTable.Rows(PurchaseEntryForm.SelectedRowIndex)("IgstRate").ToString
        End If
    End Sub

    Private Sub SaveButton_Click(sender As Object, e As EventArgs) Handles SaveButton.Click
        Dim itemnam As String = ProductNameLabel.Text
        ' Quantity and unit are trimmed, so text made only of spaces counts as empty in the
        ' validation below.
        Dim qty As String = Trim(QuantityBox.Text)
        Dim uom As String = Trim(UnitComboBox.Text)
        ' Val turns non-numeric text into 0, so purchase holds numeric text such as "0" or "250".
        Dim purchase As String = Val(Trim(PurchasePriceBox.Text)).ToString
        Dim purchaseafterdisc As String = String.Empty
        Dim discount As String = Trim(DiscountBox.Text)
        ' The cess box text goes through Val, so a blank cess is saved as 0.
        Dim comboitemtax As String = Val(Trim(CessComboBox.Text))
        Dim net_amt As String = Val(Trim(TotalPriceBox.Text)).ToString
        Dim itemid As String = frmEditPurchaseParticularItemId
        ' proName is compared with "Apparel" and "Footwear" and itemtype with "Product" further
        ' down; both are looked up from the same ItemId.
        Dim proName As String = BillingData.GetProductType(itemid)
        Dim itemtype As String = BillingData.GetProductTypeById(itemid)
        Dim dsc As String = Trim(DescriptionBox.Text)
        Dim nam As String = String.Empty
        Dim cgst, sgst, igst As String

        ' The confirmation only appears when ConfirmActions is on. Answering No leaves the form
        ' open with nothing changed.
        If DashboardForm.ConfirmActions AndAlso MessageBox.Show(String.Format("Are you sure to update particular?", String.Empty), "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
            Exit Sub
        End If
        ' Quantity and total must be present and non-zero. Each failing field gets its error icon
        ' and the row is not written. For example, a quantity of "0" gives Val 0, which shows
        ' QuantityErrorIcon.
        If qty = "" OrElse uom = "" OrElse purchase = "" OrElse net_amt = "" OrElse Val(net_amt) = 0 OrElse Val(qty) = 0 Then
            If uom = "" Then
                UnitErrorIcon.Visible = True
            Else
                UnitErrorIcon.Visible = False
            End If
            If qty = "" OrElse Val(qty) = 0 Then
                QuantityErrorIcon.Visible = True
            Else
                QuantityErrorIcon.Visible = False
            End If

            If purchase = "" Then
                PurchasePriceErrorIcon.Visible = True
            Else
                PurchasePriceErrorIcon.Visible = False
            End If

            If net_amt = "" OrElse Val(net_amt) = 0 Then
                AmountErrorIcon.Visible = True
            Else
                AmountErrorIcon.Visible = False
            End If
            MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' Reaching here means validation passed, so any icons left from an earlier failed save are
        ' hidden.
        UnitErrorIcon.Visible = False
        QuantityErrorIcon.Visible = False
        PurchasePriceErrorIcon.Visible = False
        AmountErrorIcon.Visible = False
        ' ItemNameDescription holds the item name, followed by the description on a new line when
        ' one was entered.
        If Trim(DescriptionBox.Text) = "" Then
            nam = itemnam
        Else
            nam = itemnam & Environment.NewLine & dsc
        End If

        ' The discount is applied to the unit price rounded to two places. Price 200 with discount
        ' 10 gives 200 - 20 = 180, stored as PurchasePrice, while PriceBeforeDiscount keeps 200.
        Dim pri As Decimal = 0
        pri = Val(PurchasePriceBox.Text)
        Dim disc As Decimal = 0
        disc = pri * Val(DiscountBox.Text) / 100
        pri = Math.Round(pri - disc, 2)
        purchaseafterdisc = pri.ToString
        ' The array is read as index 0 for CGST, 1 for SGST and 2 for IGST, so it must have at
        ' least three elements.
        Dim taxRates As String() = BillingData.GetProductTaxRatesById(itemid)
        cgst = taxRates(0)
        sgst = taxRates(1)
        igst = taxRates(2)

        ' An editable tax rate taken from the combo replaces the stored rates, split evenly. IGST
        ' 18 gives CGST and SGST of 9 each; IGST 5 gives 2.5 each. A blank combo keeps the stored
        ' rates.
        If DashboardForm.ItemTaxEditable Then
            If TaxComboBox.Text <> "" Then
                igst = Trim(TaxComboBox.Text)
                cgst = Math.Round(Val(igst) / 2, 2)
                sgst = cgst
            End If
        End If

        ' Apparel and Footwear products override both the stored rates and the combo choice. This
        ' applies when a price limit is configured and the pre-discount price is at or below it.
        ' With a limit of 1000 and a price of 999, the configured rate is used and split in half.
        If itemtype = "Product" Then

            If proName = "Apparel" Then
                'MRP Based Tax
                If DashboardForm.ApparelPriceLimit <> String.Empty AndAlso Val(Trim(PurchasePriceBox.Text)) <= Val(DashboardForm.ApparelPriceLimit) Then
                    igst = DashboardForm.ApparelTaxRate
                    cgst = Math.Round(Val(DashboardForm.ApparelTaxRate) / 2, 2)
                    sgst = cgst
                End If

            ElseIf proName = "Footwear" Then
                If DashboardForm.FootwearPriceLimit <> String.Empty AndAlso Val(Trim(PurchasePriceBox.Text)) <= Val(DashboardForm.FootwearPriceLimit) Then
                    igst = DashboardForm.FootwearTaxRate
                    cgst = Math.Round(Val(DashboardForm.FootwearTaxRate) / 2, 2)
                    sgst = cgst
                End If
            End If
        End If

        ' The row must be fully written before BindItems recalculates the bill from it.
        PurchaseEntryForm.ItemsTable.Rows(PurchaseEntryForm.SelectedRowIndex)("UoM") = uom
        PurchaseEntryForm.ItemsTable.Rows(PurchaseEntryForm.SelectedRowIndex)("Qty") = qty
        PurchaseEntryForm.ItemsTable.Rows(PurchaseEntryForm.SelectedRowIndex)("PurchasePrice") = purchaseafterdisc
        PurchaseEntryForm.ItemsTable.Rows(PurchaseEntryForm.SelectedRowIndex)("TotalPrice") = net_amt
        ' The tax rates are written as Val numbers, while the prices keep the string forms built
        ' above.
        PurchaseEntryForm.ItemsTable.Rows(PurchaseEntryForm.SelectedRowIndex)("CgstRate") = Val(cgst)
        PurchaseEntryForm.ItemsTable.Rows(PurchaseEntryForm.SelectedRowIndex)("sgstRate") = Val(sgst)
        PurchaseEntryForm.ItemsTable.Rows(PurchaseEntryForm.SelectedRowIndex)("IgstRate") = Val(igst)
        PurchaseEntryForm.ItemsTable.Rows(PurchaseEntryForm.SelectedRowIndex)("PriceBeforeDiscount") = purchase
        PurchaseEntryForm.ItemsTable.Rows(PurchaseEntryForm.SelectedRowIndex)("CessRate") = comboitemtax
        PurchaseEntryForm.ItemsTable.Rows(PurchaseEntryForm.SelectedRowIndex)("DiscountPercent") = discount
        PurchaseEntryForm.ItemsTable.Rows(PurchaseEntryForm.SelectedRowIndex)("Description") = dsc
        PurchaseEntryForm.ItemsTable.Rows(PurchaseEntryForm.SelectedRowIndex)("ItemNameDescription") = nam
        ' BindItems rebuilds the bill from the updated table. Focus is handed back to the purchase
        ' entry before this form closes.
        PurchaseEntryForm.BindItems()
        PurchaseEntryForm.Focus()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Allows digits, control keys such as Backspace, and a single point. A third decimal digit is
    ''' refused when the caret is after the point: for "12.34", length 5 minus point index 2 is 3,
    ''' so the key is refused.
    ''' </summary>
    Private Sub PurchasePriceBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles PurchasePriceBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Exit Sub
        End If

        If (PurchasePriceBox.Text.Contains(".")) And (e.KeyChar = ".") Then
            e.Handled = True
        End If

        If PurchasePriceBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso _
          PurchasePriceBox.SelectionStart > PurchasePriceBox.Text.IndexOf(".") AndAlso _
          PurchasePriceBox.Text.Length - PurchasePriceBox.Text.IndexOf(".") = 3 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Same two-decimal rule as the price box, applied to the total amount.
    ''' </summary>
    Private Sub TotalPriceBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TotalPriceBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Exit Sub
        End If

        If (TotalPriceBox.Text.Contains(".")) And (e.KeyChar = ".") Then
            e.Handled = True
        End If

        If TotalPriceBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso _
          TotalPriceBox.SelectionStart > TotalPriceBox.Text.IndexOf(".") AndAlso _
          TotalPriceBox.Text.Length - TotalPriceBox.Text.IndexOf(".") = 3 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' The total is only recalculated while the quantity box has focus, so the values
    ''' callbindproduct loads do not overwrite the stored total. For quantity 3, price 50 and
    ''' discount 10: 150 - 15 = 135. A quantity of 0 or less shows 0.
    ''' </summary>
    Private Sub QuantityBox_TextChanged(sender As Object, e As EventArgs) Handles QuantityBox.TextChanged
        If QuantityBox.Focused Then
            Dim amt As Decimal
            amt = 0
            If Val(QuantityBox.Text) <= 0 Then
                TotalPriceBox.Text = AppUtilities.FormatAmount(amt)
                Exit Sub
            End If
            amt = Val(QuantityBox.Text) * Val(PurchasePriceBox.Text)
            Dim dis As Decimal
            dis = 0
            If Val(DiscountBox.Text) > 0 Then
                dis = amt * Val(DiscountBox.Text) / 100
            End If
            amt = amt - dis
            TotalPriceBox.Text = AppUtilities.FormatAmount(Math.Round(amt, 2))
            TotalPriceBox.Text = AppUtilities.FormatAmount(amt)
        End If
    End Sub

    ''' <summary>
    ''' Same total formula as for quantity edits, triggered by price edits. A quantity of 0 or less
    ''' still forces the total to 0.
    ''' </summary>
    Private Sub PurchasePriceBox_TextChanged(sender As Object, e As EventArgs) Handles PurchasePriceBox.TextChanged
        If PurchasePriceBox.Focused Then
            Dim amt As Decimal
            amt = 0
            If Val(QuantityBox.Text) <= 0 Then
                TotalPriceBox.Text = AppUtilities.FormatAmount(amt)
                Exit Sub
            End If

            amt = Val(QuantityBox.Text) * Val(PurchasePriceBox.Text)
            Dim dis As Decimal
            dis = 0
            If Val(DiscountBox.Text) > 0 Then
                dis = amt * Val(DiscountBox.Text) / 100
            End If
            amt = amt - dis
            TotalPriceBox.Text = AppUtilities.FormatAmount(Math.Round(amt, 2))
            TotalPriceBox.Text = AppUtilities.FormatAmount(amt)
        End If
    End Sub

    ''' <summary>
    ''' Escape closes without saving. Ctrl+S goes through SaveButton, so the confirmation and
    ''' validation still run.
    ''' </summary>
    Private Sub EditPurchaseParticularsForm_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
            Exit Sub
        End If
        'Ctrl + S:
        If e.KeyCode = (Keys.S) AndAlso (e.Modifiers = Keys.Control) Then
            SaveButton.PerformClick()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' With decimal quantities on, a point is allowed and at most three decimals are accepted. For
    ''' "1.234", length 5 minus point index 1 is 4, so any further digit is refused; this check does
    ''' not look at the caret. Otherwise only whole numbers can be typed.
    ''' </summary>
    Private Sub QuantityBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles QuantityBox.KeyPress
        If DashboardForm.DecimalQuantityEnabled Then
            If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
                e.Handled = True
                Exit Sub
            End If

            If (QuantityBox.Text.Contains(".")) And (e.KeyChar = ".") Then
                e.Handled = True
            End If

            If QuantityBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso _
                                      QuantityBox.Text.Length - QuantityBox.Text.IndexOf(".") = 4 Then
                e.Handled = True
                Exit Sub
            End If
        Else
            If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
                e.Handled = True
                Exit Sub
            End If
        End If

    End Sub

    ''' <summary>
    ''' Runs on every close path, whether Escape, save or the window's close box, so focus always
    ''' returns to the purchase entry.
    ''' </summary>
    Private Sub EditPurchaseParticularsForm_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        isformclosing = True
        PurchaseEntryForm.Focus()
    End Sub

    Private Sub EditPurchaseParticularsForm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        isredirectfrompurchasebill = True
    End Sub

    ''' <summary>
    ''' Discount percent accepts digits and one point, with at most two decimals after it.
    ''' </summary>
    Private Sub DiscountBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles DiscountBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Exit Sub
        End If

        If (DiscountBox.Text.Contains(".")) And (e.KeyChar = ".") Then
            e.Handled = True
        End If

        If DiscountBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso _
          DiscountBox.SelectionStart > DiscountBox.Text.IndexOf(".") AndAlso _
          DiscountBox.Text.Length - DiscountBox.Text.IndexOf(".") = 3 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Cess rate input follows the same two-decimal rule as the price boxes.
    ''' </summary>
    Private Sub CessComboBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles CessComboBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Exit Sub
        End If

        If (CessComboBox.Text.Contains(".")) And (e.KeyChar = ".") Then
            e.Handled = True
        End If

        If CessComboBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso _
          CessComboBox.SelectionStart > CessComboBox.Text.IndexOf(".") AndAlso _
          CessComboBox.Text.Length - CessComboBox.Text.IndexOf(".") = 3 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Adds a leading zero when focus leaves the box, so ".5" becomes "0.5". Empty or zero text is
    ''' left as it is.
    ''' </summary>
    Private Sub CessComboBox_Leave(sender As Object, e As EventArgs) Handles CessComboBox.Leave
        If Val(CessComboBox.Text) <= 0 Then
            Exit Sub
        End If
        If Trim(CessComboBox.Text).StartsWith(".") Then
            CessComboBox.Text = "0" & Trim(CessComboBox.Text)
        End If
    End Sub

    ''' <summary>
    ''' Same leading-zero rule as the cess box: ".25" becomes "0.25".
    ''' </summary>
    Private Sub DiscountBox_Leave(sender As Object, e As EventArgs) Handles DiscountBox.Leave
        If Val(DiscountBox.Text) <= 0 Then
            Exit Sub
        End If
        If Trim(DiscountBox.Text).StartsWith(".") Then
            DiscountBox.Text = "0" & Trim(DiscountBox.Text)
        End If
    End Sub

    ''' <summary>
    ''' The total is recomputed with the new discount. Values above 100 are reset to "100" with the
    ''' caret moved to the end. That reset fires this handler again while focused, which gives a
    ''' total of 0 and stops, because 100 is not above 100.
    ''' </summary>
    Private Sub DiscountBox_TextChanged(sender As Object, e As EventArgs) Handles DiscountBox.TextChanged
        If DiscountBox.Focused Then
            Dim amt As Decimal
            amt = 0
            If Val(QuantityBox.Text) <= 0 Then
                TotalPriceBox.Text = AppUtilities.FormatAmount(Math.Round(amt, 2))
            Else
                amt = Val(QuantityBox.Text) * Val(PurchasePriceBox.Text)
                Dim dis As Decimal
                dis = 0
                If Val(DiscountBox.Text) > 0 Then
                    dis = amt * Val(DiscountBox.Text) / 100
                End If
                amt = amt - dis
                TotalPriceBox.Text = AppUtilities.FormatAmount(Math.Round(amt, 2))
            End If
            If Val(DiscountBox.Text) > 100 Then
                DiscountBox.Text = "100"
                DiscountBox.Select(DiscountBox.Text.Length, 0)
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' An empty quantity becomes "1" on focus. Since the box is focused by then, its TextChanged
    ''' handler recalculates the total.
    ''' </summary>
    Private Sub QuantityBox_GotFocus(sender As Object, e As EventArgs) Handles QuantityBox.GotFocus
        If Trim(QuantityBox.Text) = "" Then
            QuantityBox.Text = "1"
        End If
    End Sub

    ''' <summary>
    ''' A cess above 999 resets to "0", so typing "1000" leaves "0" with the caret at the end.
    ''' </summary>
    Private Sub CessComboBox_TextChanged(sender As Object, e As EventArgs) Handles CessComboBox.TextChanged
        If Val(CessComboBox.Text) > 999 Then
            CessComboBox.Text = "0"
            CessComboBox.Select(CessComboBox.Text.Length, 0)
        End If
    End Sub

    ''' <summary>
    ''' Tax rate input follows the same two-decimal rule as the cess box.
    ''' </summary>
    Private Sub TaxComboBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TaxComboBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Exit Sub
        End If

        If (TaxComboBox.Text.Contains(".")) And (e.KeyChar = ".") Then
            e.Handled = True
        End If

        If TaxComboBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso _
          TaxComboBox.SelectionStart > TaxComboBox.Text.IndexOf(".") AndAlso _
          TaxComboBox.Text.Length - TaxComboBox.Text.IndexOf(".") = 3 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' DescriptionLabel acts as a placeholder over the description box. Clicking it hides it and
    ''' moves the caret into the box.
    ''' </summary>
    Private Sub DescriptionLabel_Click(sender As Object, e As EventArgs) Handles DescriptionLabel.Click
        DescriptionLabel.Visible = False
        DescriptionBox.Focus()
    End Sub

    Private Sub DescriptionBox_GotFocus(sender As Object, e As EventArgs) Handles DescriptionBox.GotFocus
        DescriptionLabel.Visible = False
    End Sub
    ''' <summary>
    ''' The placeholder comes back on leaving only when the box is blank or holds only spaces.
    ''' </summary>
    Private Sub DescriptionBox_LostFocus(sender As Object, e As EventArgs) Handles DescriptionBox.LostFocus
        If Trim(DescriptionBox.Text).Length > 0 Then
            DescriptionLabel.Visible = False
        Else
            DescriptionLabel.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Typing hides the placeholder. Clearing the text does not bring it back until the box loses
    ''' focus.
    ''' </summary>
    Private Sub DescriptionBox_TextChanged(sender As Object, e As EventArgs) Handles DescriptionBox.TextChanged
        If DescriptionBox.Text.Length > 0 Then
            DescriptionLabel.Visible = False
        End If
    End Sub
End Class
