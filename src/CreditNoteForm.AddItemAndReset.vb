' Builds the line items of a sale credit note on CreditNoteForm. LoadParticulars fills the item
' entry controls from a saved SaleInvoiceParticulars row of the current invoice. AddItemClick
' validates those controls, works out base quantity, discounted price and tax rates, then adds a
' row to ItemsTable or merges into a matching one, and ClearItemInputs empties the controls for
' the next item. ResetForm returns the header and ItemsTable to their defaults. Several steps
' detach a combo's change handler while setting its value and reattach it right after, so that
' setting values in code does not run those handlers.
Imports System.Data.SqlServerCe

Partial Public Class CreditNoteForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Looks up the particulars row whose Id is itemName within the current InvoiceId, skipping
    ''' deleted rows, and copies its values into the entry controls; when no row matches, the entry
    ''' controls are blanked instead. _connection is opened here and closed at the end, so it must
    ''' be closed on entry.
    ''' </summary>
    Private Sub LoadParticulars(ByVal itemName As String)
        Dim unit As String = String.Empty
        Dim uomUI As String = String.Empty

        _connection.Open()
        Dim sqlP As String = "Select Qty, Unit, SalePrice, Discount, Description, SerialNo, CessRate, IGSTRate, UIUoM, MRP, UIQty from SaleInvoiceParticulars where Id = @Id and InvTranId = @InvoiceId and Deleted = 0"
        Dim cmdP As New SqlCeCommand(sqlP, _connection)
        cmdP.Parameters.AddWithValue("Id", itemName)
        cmdP.Parameters.AddWithValue("InvoiceId", InvoiceId)
        Dim drP As SqlCeDataReader = cmdP.ExecuteReader
        If (drP.Read() = True) Then
            ' The handler is detached so that filling the unit combo here does not run
            ' UomComboBox_SelectedIndexChanged. It is reattached at the end of this block.
            RemoveHandler UomComboBox.SelectedIndexChanged, AddressOf UomComboBox_SelectedIndexChanged
            ' With Defaults.ShowLogo set, the combo is rebuilt as a list with the stored Unit
            ' first, then UIUoM, so index 1 is the unit the user entered in; AddItemClick relies
            ' on that order to convert quantities. UIUoM and UIQty are shown when present, else
            ' Unit and Qty: Unit "Box", UIUoM "Pcs", UIQty 24 shows "Pcs" and 24.
            If Defaults.ShowLogo Then
                UomComboBox.DataSource = Nothing
                UomComboBox.Items.Clear()
                If (Not drP("Unit") Is DBNull.Value) Then
                    UomComboBox.Items.Add(drP("Unit").ToString)
                    unit = drP("Unit").ToString
                End If
                If (Not drP("UIUoM") Is DBNull.Value) Then
                    UomComboBox.Items.Add(drP("UIUoM").ToString)
                    uomUI = drP("UIUoM").ToString
                End If
                If uomUI = String.Empty Then uomUI = unit
                UomComboBox.Text = uomUI
                IsSalePriceStored = False
                If (Not drP("UIQty") Is DBNull.Value) Then
                    QuantityBox.Text = drP("UIQty").ToString
                Else
                    QuantityBox.Text = drP("Qty").ToString
                End If
            Else
                ' Otherwise only the stored Unit and Qty are shown, as plain text.
                If (Not drP("Unit") Is DBNull.Value) Then
                    UomComboBox.Text = drP("Unit").ToString
                Else
                    UomComboBox.Text = ""
                End If
                QuantityBox.Text = drP("Qty").ToString
                IsSalePriceStored = False
            End If
            AddHandler UomComboBox.SelectedIndexChanged, AddressOf UomComboBox_SelectedIndexChanged

            If (Not drP("SalePrice") Is DBNull.Value) Then
                SalePriceBox.Text = drP("SalePrice").ToString
            Else
                SalePriceBox.Text = ""
            End If
            If (Not drP("MRP") Is DBNull.Value) Then
                MrpTextBox.Text = drP("MRP").ToString
            Else
                MrpTextBox.Text = ""
            End If
            If (Not drP("Discount") Is DBNull.Value) Then
                ProductDiscountTextBox.Text = drP("Discount").ToString
            Else
                ProductDiscountTextBox.Text = ""
            End If
            If (Not drP("Description") Is DBNull.Value) Then
                ProductDescriptionTextBox.Text = drP("Description").ToString
            Else
                ProductDescriptionTextBox.Text = ""
            End If

            ' Cess is loaded only when cess is enabled on DashboardForm, the note type is GST and
            ' a rate is stored; a rate of 0 is shown as blank. When any condition fails,
            ' CessComboBox keeps whatever it held.
            If My.Forms.DashboardForm.GstCessEnabled = True AndAlso TypeComboBox.SelectedItem.ToString = "GST" AndAlso Not (drP("CessRate") Is DBNull.Value) Then
                CessComboBox.Text = Val(drP("CessRate"))
                If CessComboBox.Text = "0" Then
                    CessComboBox.Text = ""
                End If
            End If

            ' A stored IGST rate fills the item tax combo only for GST notes, while a null rate
            ' clears it whatever the type.
            If Not (drP("IGSTRate") Is DBNull.Value) Then
                If TypeComboBox.SelectedItem.ToString = "GST" Then
                    ItemTaxComboBox.Text = Val(drP("IGSTRate").ToString)
                End If
            Else
                ItemTaxComboBox.Text = ""
            End If
        Else
            ' No saved row: every entry control is cleared, with the unit combo handler detached
            ' as above.
            ItemTaxComboBox.Text = ""
            RemoveHandler UomComboBox.SelectedIndexChanged, AddressOf UomComboBox_SelectedIndexChanged
            UomComboBox.Text = ""
            IsSalePriceStored = False
            AddHandler UomComboBox.SelectedIndexChanged, AddressOf UomComboBox_SelectedIndexChanged
            MrpTextBox.Text = ""
            QuantityBox.Text = ""
            SalePriceBox.Text = ""
            ProductDiscountTextBox.Text = ""
            ProductDescriptionTextBox.Text = ""
            CessComboBox.Text = ""
        End If
        drP.Close()

        _connection.Close()
    End Sub

    ''' <summary>
    ''' Returns the form to a new, empty credit note: clears the invoice link and client fields,
    ''' caps the date picker at 365 days from now, applies the dashboard defaults for tax type and
    ''' customer type, and empties ItemsTable. UpdateTaxControls runs last so the tax controls match
    ''' the chosen type.
    ''' </summary>
    Private Sub ResetForm()
        ClientMobile = String.Empty
        InvoiceId = String.Empty
        InvoiceNo = String.Empty
        MobileMandatoryLabel.Visible = False
        ClientComboBox.Text = ""
        ClientTextBox.Text = ""
        DatePicker.MaxDate = AppUtilities.AddDaysTo(Now, 365)
        ClientGstinTextBox.Text = ""
        ReasonCombo.SelectedIndex = 0
        ' Type index mapping is 0 Non GST, 1 GST, 2 Bill of Supply, and any other default falls to
        ' Non GST. OnTaxModeChanged is detached while the index is set, and SearchText is set to
        ' the matching name.
        Dim taxType = My.Forms.DashboardForm.DefaultInvoiceType
        Select Case taxType
            Case "GST"
                RemoveHandler TypeComboBox.SelectedIndexChanged, AddressOf OnTaxModeChanged
                TypeComboBox.SelectedIndex = 1
                SearchText = "GST"
                AddHandler TypeComboBox.SelectedIndexChanged, AddressOf OnTaxModeChanged
            Case "Bill of Supply"
                RemoveHandler TypeComboBox.SelectedIndexChanged, AddressOf OnTaxModeChanged
                TypeComboBox.SelectedIndex = 2
                SearchText = "Bill of Supply"
                AddHandler TypeComboBox.SelectedIndexChanged, AddressOf OnTaxModeChanged
            Case Else
                RemoveHandler TypeComboBox.SelectedIndexChanged, AddressOf OnTaxModeChanged
                TypeComboBox.SelectedIndex = 0
                SearchText = "Non GST"
                AddHandler TypeComboBox.SelectedIndexChanged, AddressOf OnTaxModeChanged
        End Select
        ' A default customer type of 1 selects a registered client; any other value selects a
        ' guest named CASH.
        If My.Forms.DashboardForm.DefaultCustomerType = 1 Then
            ClientRadioButton.Checked = True
        Else
            GuestRadioButton.Checked = True
            ClientTextBox.Text = "CASH"
        End If

        If My.Forms.DashboardForm.AllowCustomerTypeChange = True Then
            ClientRadioButton.Enabled = True
            GuestRadioButton.Enabled = True
        Else
            ClientRadioButton.Enabled = False
            GuestRadioButton.Enabled = False
        End If
        ' A non-empty Defaults.SmtpHost is written to StateComboBox without running
        ' OnStateChanged; when it is empty the state selection is left as it was.
        If Defaults.SmtpHost <> String.Empty Then
            RemoveHandler StateComboBox.SelectedIndexChanged, AddressOf OnStateChanged
            StateComboBox.Text = Defaults.SmtpHost
            AddHandler StateComboBox.SelectedIndexChanged, AddressOf OnStateChanged
        End If

        MobileTextBox.Text = ""
        AddressTextBox.Text = ""
        ItemsTable.Clear()
        UpdateTaxControls()
    End Sub

    ''' <summary>
    ''' Adds the entered item to ItemsTable. Checks and steps run in order: rights, invoice match,
    ''' required fields, unit conversion, item name, description, discounted price, row number, tax
    ''' rates, then add or merge. Each failed check exits before ItemsTable is touched.
    ''' </summary>
    Private Sub AddItemClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddButton.Click
        ' Access is refused only when the user has neither Add nor Update rights on
        ' sale_credit_note.
        If Not UserRights.IsAllowed("sale_credit_note", "Add") And Not UserRights.IsAllowed("sale_credit_note", "Update") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' The typed invoice number must equal InvoiceNo exactly; after ResetForm InvoiceNo is
        ' empty, so any typed number is refused until InvoiceNo is set again.
        If InvoiceNoComboBox.Text <> InvoiceNo Then
            MessageBox.Show("Enter/Select Valid Invoice Number!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' unit and qty may be rewritten to the base unit below, while UIUnit and UIQty keep what
        ' was entered, so both forms reach ItemsTable.
        Dim itemId As String = ProductNameCombo.SelectedValue
        Dim itemName As String = CType(ProductNameCombo.SelectedItem, System.Data.DataRowView).Row.Field(Of String)("ItemName")
        Dim unit As String = Trim(UomComboBox.Text)
        Dim qty As String = Trim(QuantityBox.Text)
        Dim salePrice As String = Trim(SalePriceBox.Text)
        Dim discAmt As String = String.Empty
        Dim discountPercent As String = Trim(ProductDiscountTextBox.Text)
        Dim amount As String = Trim(TotalPriceBox.Text)
        Dim desc As String = Trim(ProductDescriptionTextBox.Text)
        Dim itemDesc As String = String.Empty
        Dim mrp As String = Trim(MrpTextBox.Text)
        Dim cessRate As String = Trim(CessComboBox.Text)
        Dim UIUnit As String = Trim(UomComboBox.Text)
        Dim UIQty As String = Trim(QuantityBox.Text)

        ' Index 0 of ProductNameCombo counts as no product. Val turns non-numeric text into 0, so
        ' a quantity of "abc" fails here too. Each error icon is set on its own so all missing
        ' fields are marked at once; the message shows only when ConfirmActions is on.
        If ProductNameCombo.SelectedIndex = 0 OrElse
                                    unit = "" OrElse
                                    qty = "" OrElse
                                    salePrice = "" OrElse
                                    amount = "" OrElse
                                    Val(salePrice) = 0 OrElse
                                    Val(qty) = 0 Then
            If unit = "" Then
                UomErrorIcon.Visible = True
            Else
                UomErrorIcon.Visible = False
            End If
            If ProductNameCombo.SelectedIndex = 0 Then
                ProductErrorIcon.Visible = True
            Else
                ProductErrorIcon.Visible = False
            End If
            If qty = "" Or CDec(Val(qty)) <= 0 Then
                QtyErrorIcon.Visible = True
            Else
                QtyErrorIcon.Visible = False
            End If
            If salePrice = "" Or CDec(Val(salePrice)) <= 0 Then
                SalePriceErrorIcon.Visible = True
            Else
                SalePriceErrorIcon.Visible = False
            End If

            If My.Forms.DashboardForm.ConfirmActions = True Then
                MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            Exit Sub
        Else
            UomErrorIcon.Visible = False
            ProductErrorIcon.Visible = False
            QtyErrorIcon.Visible = False
            SalePriceErrorIcon.Visible = False

            Dim productId As String = BillingData.GetProductIdByName(itemName)

            ' Index 1 is the UIUoM entry placed by LoadParticulars. The quantity is converted to
            ' the first unit by dividing by the product's conversion factor and rounding to 3
            ' places: 25 with factor 12 gives 2.083. A factor that is zero or non-numeric leaves
            ' qty unconverted, though the unit is still swapped.
            If Defaults.ShowLogo = True And UomComboBox.SelectedIndex = 1 Then
                unit = UomComboBox.GetItemText(UomComboBox.Items(0))
                Dim ConversionRate As String = BillingData.GetConversionFactor(productId)
                If Val(ConversionRate) > 0 Then
                    qty = Math.Round(Val(qty) / Val(ConversionRate), 3)
                End If
            End If

            ' An unknown item name stops here, with focus returned to the product list.
            Dim itemExists = DatabaseChecks.ProductNameExists(itemName)
            If itemExists = False Then
                ProductErrorIcon.Visible = True
                MessageBox.Show(String.Format("Invalid Item Name '{0}'!!", itemName), "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ProductNameCombo.Focus()
                Exit Sub
            Else
                ProductErrorIcon.Visible = False
            End If

            BillingData.IsSerialTracked(productId)
            Dim uqc As String = BillingData.GetProductType(productId)
            Dim itmType As String = BillingData.GetProductTypeByName(itemName)

            ' Description stored for the line is the item name alone when nothing is typed;
            ' otherwise name, newline and description when Defaults.ShowBarcode is on or the
            ' product has print description enabled.
            If Trim(ProductDescriptionTextBox.Text) = "" Then
                itemDesc = itemName
            Else
                If Defaults.ShowBarcode = True Then
                    itemDesc = itemName + Environment.NewLine + desc
                Else
                    If AppUtilities.IsPrintDescEnabled(productId) = False Then
                        itemDesc = itemName
                    Else
                        itemDesc = itemName + Environment.NewLine + desc
                    End If
                End If
            End If

            ' discAmt holds the unit price after discount, not the discount itself: price 200 with
            ' 10 percent gives 200 - 20 = 180. No discount, or zero, keeps the sale price.
            If discountPercent = String.Empty OrElse Val(discountPercent) = 0 Then
                discAmt = salePrice
            Else
                Dim value As Decimal = Val(salePrice) * Val(discountPercent) / 100
                value = Val(salePrice) - value
                discAmt = Math.Round(value, 2)
            End If

            ' Row number is the current row count plus one, so 3 rows give 4 and an empty table
            ' gives 1.
            Dim dgRows As Integer = ItemsTable.Rows.Count
            Dim indexNo As Integer
            If dgRows <= 0 Then
                indexNo = 1
            Else
                indexNo = ItemsTable.Rows.Count + 1
            End If

            ' Product rates arrive as three entries held in stGstRte, nstGstRte and igstRte. An
            ' edited item tax rate, when the dashboard allows editing, replaces igstRte and is
            ' halved for the other two: 18 gives 9 and 9.
            Dim taxRates As String() = BillingData.GetProductTaxRatesByName(itemName)
            Dim stGstRte As String = taxRates(0)
            Dim nstGstRte As String = taxRates(1)
            Dim igstRte As String = taxRates(2)
            If My.Forms.DashboardForm.ItemTaxEditable = True AndAlso ItemTaxComboBox.Text <> "" Then
                igstRte = Trim(ItemTaxComboBox.Text)
                stGstRte = Math.Round(Val(igstRte) / 2, 2)
                nstGstRte = stGstRte
            End If
            ' Apparel and footwear products whose discounted price is at or below the configured
            ' limit take the dashboard's category rate instead, halved the same way; this
            ' overrides any edited rate. Example: limit 1000 and price 800 applies the apparel
            ' rate. An empty limit skips the check.
            If itmType = "Product" Then
                If uqc = "Apparel" Then
                    If Not My.Forms.DashboardForm.ApparelPriceLimit = String.Empty Then
                        If Val(discAmt) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                            igstRte = My.Forms.DashboardForm.ApparelTaxRate
                            stGstRte = Math.Round(Val(My.Forms.DashboardForm.ApparelTaxRate) / 2, 2)
                            nstGstRte = stGstRte
                        End If
                    End If
                ElseIf uqc = "Footwear" Then
                    If Not My.Forms.DashboardForm.FootwearPriceLimit = String.Empty Then
                        If Val(discAmt) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                            igstRte = My.Forms.DashboardForm.FootwearTaxRate
                            stGstRte = Math.Round(Val(My.Forms.DashboardForm.FootwearTaxRate) / 2, 2)
                            nstGstRte = stGstRte
                        End If
                    End If
                End If
            End If

            Dim rowPos As Integer = 0
            ' Looks for an existing row with the same product, sale price, description and UI
            ' unit. The price is written in invariant culture because DataTable filter expressions
            ' expect a dot as decimal separator, and single quotes are doubled inside the string
            ' literals. No match gives -1.
            rowPos = ItemsTable.Rows.IndexOf(ItemsTable.Select(String.Format("ItemId = {0} and SalePrice = {1} and Description = '{2}' and UIUoM = '{3}'", productId, CDec(Val(salePrice)).ToString(System.Globalization.CultureInfo.InvariantCulture), desc.Replace("'", "''"), UIUnit.Replace("'", "''"))).FirstOrDefault())
            If rowPos < 0 Then
                ' Values follow the ItemsTable column order, with the two String.Empty slots left
                ' blank.
                ItemsTable.Rows.Add(indexNo, CInt(itemId), CInt(productId), itemName, unit, qty, CDec(salePrice), amount, stGstRte, nstGstRte, igstRte, discountPercent, desc, itemDesc, String.Empty, CDec(discAmt), CDec(Val(mrp)), String.Empty, cessRate, UIUnit, UIQty)
            Else
                ' With decimal quantities off, UIQty is added as an integer. Qty stays decimal, as a
                ' second unit can make it fractional.
                If My.Forms.DashboardForm.DecimalQuantityEnabled = True Then
                    ' On a match, quantities and the line total are added to the existing row
                    ' instead of creating a duplicate: entering 2 then 3 at the same price gives
                    ' one row with 5.
                    ItemsTable.Rows(rowPos)("Qty") = CDec(qty) + CDec(ItemsTable.Rows(rowPos)("Qty"))
                    ItemsTable.Rows(rowPos)("UIQty") = CDec(UIQty) + CDec(ItemsTable.Rows(rowPos)("UIQty"))
                Else
                    ItemsTable.Rows(rowPos)("Qty") = CDec(qty) + CDec(ItemsTable.Rows(rowPos)("Qty"))
                    ItemsTable.Rows(rowPos)("UIQty") = CInt(UIQty) + CInt(ItemsTable.Rows(rowPos)("UIQty"))
                End If
                ItemsTable.Rows(rowPos)("TotalPrice") = Val(amount) + Val(ItemsTable.Rows(rowPos)("TotalPrice"))
            End If

            ' Rebinds the grid and scrolls so the last row is visible.
            ItemsGrid.DataSource = ItemsTable
            ItemsGrid.ClearSelection()
            ItemsGrid.FirstDisplayedScrollingRowIndex = ItemsGrid.RowCount - 1

            ' Clears the entry controls and validation flags so the next item starts fresh, then
            ' refreshes tax controls and returns focus to the product list.
            ClearItemInputs()
            IsQtyValid = False
            IsValid = False
            ClientNameText = String.Empty
            UpdateTaxControls()
            ProductNameCombo.Focus()
            ' Once an item is in the table, tabbing no longer stops at the invoice number.
            InvoiceNoComboBox.TabStop = False
        End If
    End Sub

    ''' <summary>
    ''' Empties every item entry control and selects the placeholder product at index 0;
    ''' IsSalePriceStored is reset alongside, as in LoadParticulars.
    ''' </summary>
    Private Sub ClearItemInputs()
        ProductNameCombo.SelectedIndex = 0
        ' Clearing the unit text must not run UomComboBox_SelectedIndexChanged.
        RemoveHandler UomComboBox.SelectedIndexChanged, AddressOf UomComboBox_SelectedIndexChanged
        IsSalePriceStored = False
        UomComboBox.Text = ""
        AddHandler UomComboBox.SelectedIndexChanged, AddressOf UomComboBox_SelectedIndexChanged
        MrpTextBox.Text = ""
        QuantityBox.Text = ""
        SalePriceBox.Text = ""
        ProductDiscountTextBox.Text = ""
        TotalPriceBox.Text = ""
        ProductDescriptionTextBox.Text = ""
        CessComboBox.Text = ""
        ItemTaxComboBox.Text = ""
    End Sub

    ''' <summary>
    ''' Print and Save share SaveCreditNote, differing only in the mode string passed.
    ''' </summary>
    Private Sub PrintClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintButton.Click
        SaveCreditNote("Print")
    End Sub

    Private Sub SaveClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveButton.Click
        SaveCreditNote("Save")
    End Sub

End Class
