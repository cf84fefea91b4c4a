' Holds the debit-note form's code for resetting the form, adding item lines and starting a save.
' ResetForm blanks the invoice link and customer fields and applies dashboard defaults, detaching
' handlers around programmatic selections so their change events do not run. AddItemClick checks
' rights and the loaded invoice number, then validates the item fields. It works out the unit,
' quantity, description, discounted price and tax split, and either appends a row to _invoiceItems
' or merges into a matching row. It then rebinds the grid and calls ClearItemFields. The Print and
' Save buttons both pass a mode string to SaveDebitNote.
Partial Public Class DebitNoteForm
    Inherits System.Windows.Forms.Form

    Private Sub ResetForm()
        ' Clearing _invoiceNumber means AddItemClick only accepts items while InvoiceNoCombo's
        ' text is also empty, until an invoice is loaded again.
        _lastInvoiceKey = String.Empty
        _invoiceId = String.Empty
        _invoiceNumber = String.Empty

        MobileMandatoryLabel.Visible = False

        ClientCombo.Text = ""
        ClientTextBox.Text = ""

        ' Dates are capped at 365 days from now, computed through AppUtilities.AddDaysTo.
        DateTimePicker.MaxDate = AppUtilities.AddDaysTo(DateAndTime.Now, 365)
        ClientGstinTextBox.Text = ""
        ReasonCombo.SelectedIndex = 0

        ' In each branch OnInvoiceTypeChanged is detached while the index is set and _invoiceType
        ' is assigned directly, so the handler never runs during a reset. Index 1 is GST, 2 is
        ' Bill of Supply, and any other default falls to index 0, Non GST.
        Select Case My.Forms.DashboardForm.DefaultInvoiceType
            Case "GST"
                RemoveHandler TypeComboBox.SelectedIndexChanged, AddressOf OnInvoiceTypeChanged
                TypeComboBox.SelectedIndex = 1
                _invoiceType = "GST"
                AddHandler TypeComboBox.SelectedIndexChanged, AddressOf OnInvoiceTypeChanged
            Case "Bill of Supply"
                RemoveHandler TypeComboBox.SelectedIndexChanged, AddressOf OnInvoiceTypeChanged
                TypeComboBox.SelectedIndex = 2
                _invoiceType = "Bill of Supply"
                AddHandler TypeComboBox.SelectedIndexChanged, AddressOf OnInvoiceTypeChanged
            Case Else
                RemoveHandler TypeComboBox.SelectedIndexChanged, AddressOf OnInvoiceTypeChanged
                TypeComboBox.SelectedIndex = 0
                _invoiceType = "Non GST"
                AddHandler TypeComboBox.SelectedIndexChanged, AddressOf OnInvoiceTypeChanged
        End Select

        ' A default customer type of 1 selects a client; any other value selects guest and fills
        ' the name with CASH.
        If My.Forms.DashboardForm.DefaultCustomerType = 1 Then
            ClientRadio.Checked = True
        Else
            GuestRadio.Checked = True
            ClientTextBox.Text = "CASH"
        End If
        If My.Forms.DashboardForm.AllowCustomerTypeChange Then
            ClientRadio.Enabled = True
            GuestRadio.Enabled = True
        Else
            ClientRadio.Enabled = False
            GuestRadio.Enabled = False
        End If

        ' The state is only preset when Defaults.SmtpHost is non-empty, with OnStateChanged
        ' detached while the text is set.
        If Defaults.SmtpHost <> String.Empty Then
            RemoveHandler StateCombo.SelectedIndexChanged, AddressOf OnStateChanged
            StateCombo.Text = Defaults.SmtpHost
            AddHandler StateCombo.SelectedIndexChanged, AddressOf OnStateChanged
        End If

        MobileTextBox.Text = ""
        AddressTextBox.Text = ""

        _invoiceItems.Clear()

        ' Runs last, once the item table has been emptied.
        UpdateTaxControls()
    End Sub

    Private Sub AddItemClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddButton.Click

        ' Either the Add right or the Update right is enough; only a user with neither is stopped.
        If UserRights.IsAllowed("sale_debit_note", "Add") = False And UserRights.IsAllowed("sale_debit_note", "Update") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' The invoice number shown must equal the one last loaded into _invoiceNumber.
        If InvoiceNoCombo.Text <> _invoiceNumber Then
            MessageBox.Show("Enter/Select Valid Invoice Number!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim ItemId As String = Me.ProductComboBox.SelectedValue
        ' The name comes from the bound DataRowView's ItemName column, so the product combo must
        ' be data-bound.
        Dim ItemName As String = CType(Me.ProductComboBox.SelectedItem, DataRowView).Row.Field(Of String)("ItemName")
        Dim unit As String = Trim(Me.UomComboBox.Text)
        Dim qty As String = Trim(Me.QuantityTextBox.Text)
        Dim salePrice As String = Trim(Me.SalePriceTextBox.Text)
        Dim priceAfterDiscount As String = String.Empty
        Dim discount As String = Trim(Me.ProductDiscountTextBox.Text)
        Dim totalPrice As String = Trim(Me.TotalPriceTextBox.Text)
        Dim description As String = Trim(Me.ProductDescriptionTextBox.Text)
        Dim fullDescription As String = String.Empty
        Dim mrp As String = Trim(Me.MrpTextBox.Text)
        Dim cess As String = Trim(Me.CessComboBox.Text)
        ' uiUnit and uiQty keep the values as entered, because unit and qty may be converted
        ' further down.
        Dim uiUnit As String = Trim(Me.UomComboBox.Text)
        Dim uiQty As String = Trim(Me.QuantityTextBox.Text)

        ' Index 0 counts as no product chosen. Any failed check shows the matching error icons and
        ' adds nothing.
        If Me.ProductComboBox.SelectedIndex = 0 OrElse unit = "" OrElse qty = "" OrElse salePrice = "" OrElse totalPrice = "" OrElse Val(salePrice) = 0 OrElse Val(qty) = 0 Then

            If unit = "" Then
                Me.UomErrorIcon.Visible = True
            Else
                Me.UomErrorIcon.Visible = False
            End If
            If Me.ProductComboBox.SelectedIndex = 0 Then
                Me.ProductErrorIcon.Visible = True
            Else
                Me.ProductErrorIcon.Visible = False
            End If

            If qty = "" Or Val(qty) <= 0 Then
                Me.QuantityErrorIcon.Visible = True
            Else
                Me.QuantityErrorIcon.Visible = False
            End If

            If salePrice = "" Or Val(salePrice) <= 0 Then
                Me.SalePriceErrorIcon.Visible = True
            Else
                Me.SalePriceErrorIcon.Visible = False
            End If

            ' The message only appears when ConfirmActions is set; with it off, the icons are the
            ' only feedback.
            If My.Forms.DashboardForm.ConfirmActions Then
                MessageBox.Show("Please enter all required fields!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

        Else

            Me.UomErrorIcon.Visible = False
            Me.ProductErrorIcon.Visible = False
            Me.QuantityErrorIcon.Visible = False
            Me.SalePriceErrorIcon.Visible = False

            ' The product id is looked up from the item name, not taken from the combo's
            ' SelectedValue.
            Dim Itm_Kmpnt_Id As String = BillingData.GetProductIdByName(ItemName)

            ' When Defaults.ShowLogo is set and the second unit is chosen, the line is stored in
            ' the first unit. The quantity is divided by the conversion factor: 24 with a factor
            ' of 12 gives 2, and 10 with 3 gives 3.333. A factor of zero or less leaves qty
            ' unchanged.
            If Defaults.ShowLogo = True And Me.UomComboBox.SelectedIndex = 1 Then
                unit = Me.UomComboBox.GetItemText(Me.UomComboBox.Items(0))
                Dim conversionFactor As String = BillingData.GetConversionFactor(Itm_Kmpnt_Id)
                If Val(conversionFactor) > 0 Then
                    qty = Math.Round((Val(qty) / Val(conversionFactor)), 3)
                End If
            End If

            'Check Item Exists Or Not
            If DatabaseChecks.ProductNameExists(ItemName) = False Then
                ' Stops here, before any tax or row work, if the name is not a stored product.
                Me.ProductErrorIcon.Visible = True
                MessageBox.Show(String.Format("Invalid Item Name '{0}'!!", ItemName), "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Me.ProductComboBox.Focus()
                Exit Sub
            Else
                Me.ProductErrorIcon.Visible = False
            End If

            BillingData.IsSerialTracked(Itm_Kmpnt_Id)
            Dim itemCategory As String = BillingData.GetProductType(Itm_Kmpnt_Id)
            Dim productType As String = BillingData.GetProductTypeByName(ItemName)

            '*****Description
            If Trim(Me.ProductDescriptionTextBox.Text) = "" Then
                ' An empty description always prints the name alone. Otherwise ShowBarcode, or the
                ' item's own print-description setting, decides whether the description goes on a
                ' second line.
                fullDescription = ItemName
            ElseIf Defaults.ShowBarcode = True Then
                fullDescription = ItemName & Environment.NewLine & description
            Else
                If AppUtilities.IsPrintDescEnabled(Itm_Kmpnt_Id) = False Then
                    fullDescription = ItemName
                Else
                    fullDescription = ItemName & Environment.NewLine & description
                End If
            End If

            '*****Price After Discount
            If discount = String.Empty OrElse Val(discount) = 0 Then
                ' No discount, or a zero one, keeps the sale price as is.
                priceAfterDiscount = salePrice
            Else
                ' Example: price 200 at 10 percent gives 20 off, so 180, rounded to 2 places.
                Dim discountAmount As Decimal = Val(salePrice) * Val(discount) / 100
                discountAmount = Val(salePrice) - (discountAmount)
                priceAfterDiscount = Math.Round(discountAmount, 2)
            End If

            Dim cgstr, csgstr, cgstp As String
            Dim sno As Integer

            ' The serial number is one more than the current row count: 3 rows give 4.
            If _invoiceItems.Rows.Count <= 0 Then
                sno = 1
            Else
                sno = _invoiceItems.Rows.Count + 1
            End If
            ' The three entries fill cgstr, csgstr and cgstp by position. The override below
            ' treats cgstp as the full rate and splits it equally into the other two.
            Dim taxRates() As String = BillingData.GetProductTaxRatesByName(ItemName)

            cgstr = taxRates(0)
            csgstr = taxRates(1)
            cgstp = taxRates(2)

            ' An editable item tax replaces the stored rates: 18 gives 9 and 9, and 5 gives 2.5
            ' and 2.5.
            If My.Forms.DashboardForm.ItemTaxEditable = True AndAlso ItemTaxComboBox.Text <> "" Then
                cgstp = Trim(ItemTaxComboBox.Text)
                cgstr = Math.Round(Val(cgstp) / 2, 2)
                csgstr = cgstr
            End If

            ' This runs after the manual override, so it wins. An Apparel or Footwear product
            ' whose discounted price is at or below the configured limit gets that category's
            ' rate, halved for the two parts. With a limit of 1000, a price of 800 qualifies.
            If productType = "Product" Then
                Select Case itemCategory
                    Case "Apparel"
                        If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty AndAlso Val(priceAfterDiscount) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
                            cgstp = My.Forms.DashboardForm.ApparelTaxRate
                            cgstr = Math.Round(Val(My.Forms.DashboardForm.ApparelTaxRate) / 2, 2)
                            csgstr = cgstr
                        End If

                    Case "Footwear"
                        If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty AndAlso Val(priceAfterDiscount) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
                            cgstp = My.Forms.DashboardForm.FootwearTaxRate
                            cgstr = Math.Round(Val(My.Forms.DashboardForm.FootwearTaxRate) / 2, 2)
                            csgstr = cgstr
                        End If

                End Select
            End If

            Dim loc_ndx As Integer = 0

            ' A line matches on product id, sale price (formatted with the invariant culture so
            ' the decimal point parses), description and entered unit. Single quotes are doubled
            ' for the filter syntax. With no match, FirstOrDefault gives Nothing and IndexOf
            ' returns -1.
            loc_ndx = _invoiceItems.Rows.IndexOf(_invoiceItems.Select(String.Format("ItemId = {0} and SalePrice = {1} and Description = '{2}' and UIUoM = '{3}'", Itm_Kmpnt_Id, CDec(Val(salePrice)).ToString(System.Globalization.CultureInfo.InvariantCulture), description.Replace("'", "''"), uiUnit.Replace("'", "''"))).FirstOrDefault)

            If loc_ndx < 0 Then '----: Row Not Found, Add New

                ' The values are positional, so their order must follow the table's column order.
                _invoiceItems.Rows.Add(New Object() {sno, CInt(ItemId), CInt(Itm_Kmpnt_Id), ItemName, unit, qty, CDec(salePrice), totalPrice, cgstr, csgstr, cgstp, discount, description, fullDescription, String.Empty, CDec(priceAfterDiscount), CDec(Val(mrp)), String.Empty, cess, uiUnit, uiQty})

            Else '----: Found

                ' In integer mode, UIQty is summed with CInt. Qty stays decimal, as a second unit can
                ' make it fractional.
                If My.Forms.DashboardForm.DecimalQuantityEnabled = True Then
                    ' Merging adds the new quantities onto the existing row: 2 plus 3 gives 5.
                    _invoiceItems.Rows(loc_ndx).Item("Qty") = CDec(qty) + CDec(_invoiceItems.Rows(loc_ndx).Item("Qty"))
                    _invoiceItems.Rows(loc_ndx).Item("UIQty") = CDec(uiQty) + CDec(_invoiceItems.Rows(loc_ndx).Item("UIQty"))
                Else
                    _invoiceItems.Rows(loc_ndx).Item("Qty") = CDec(qty) + CDec(_invoiceItems.Rows(loc_ndx).Item("Qty"))
                    _invoiceItems.Rows(loc_ndx).Item("UIQty") = CInt(uiQty) + CInt(_invoiceItems.Rows(loc_ndx).Item("UIQty"))
                End If
                ' Totals are summed with Val, so an unparsable total counts as 0.
                _invoiceItems.Rows(loc_ndx).Item("TotalPrice") = Val(totalPrice) + Val(_invoiceItems.Rows(loc_ndx).Item("TotalPrice"))
            End If

            Me.ItemsGrid.DataSource = _invoiceItems

            Me.ItemsGrid.ClearSelection()
            ' Scrolls so the last row, where new lines appear, is in view.
            Me.ItemsGrid.FirstDisplayedScrollingRowIndex = Me.ItemsGrid.RowCount - 1

            ClearItemFields()

            ' Adding a line ends any new-entry or edit state.
            _isNewEntry = False
            _isEditing = False
            _editingKey = String.Empty

            UpdateTaxControls()

            Me.ProductComboBox.Focus()

            ' Removes the invoice selector from tab order once items exist.
            InvoiceNoCombo.TabStop = False

        End If
    End Sub

    ''' <summary>
    ''' Puts the entry fields back to blank after a line is added.
    ''' </summary>
    Private Sub ClearItemFields()
        Me.ProductComboBox.SelectedIndex = 0

        ' The handler is detached so that blanking the unit does not run OnUnitChanged.
        RemoveHandler UomComboBox.SelectedIndexChanged, AddressOf OnUnitChanged
        ' The suppression flag is cleared so that the next real unit change is handled normally.
        _suppressUnitChange = False
        UomComboBox.Text = ""
        AddHandler UomComboBox.SelectedIndexChanged, AddressOf OnUnitChanged

        Me.MrpTextBox.Text = ""
        Me.QuantityTextBox.Text = ""
        Me.SalePriceTextBox.Text = ""
        Me.ProductDiscountTextBox.Text = ""
        Me.TotalPriceTextBox.Text = ""
        Me.ProductDescriptionTextBox.Text = ""
        Me.CessComboBox.Text = ""
        Me.ItemTaxComboBox.Text = ""
    End Sub

    Private Sub PrintClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintButton.Click
        ' Print and Save share SaveDebitNote, which receives the mode as a string.
        SaveDebitNote("Print")
    End Sub

    Private Sub SaveClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveButton.Click
        SaveDebitNote("Save")
    End Sub

End Class
