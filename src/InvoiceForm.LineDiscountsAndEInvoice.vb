' Handles the item grid and e-document actions of the invoice form. Discounts are applied by
' rewriting the DiscountPercent, FinalSalePrice and TotalPrice columns of _itemsTable row by row;
' after each pass the grid is refreshed and ApplyTaxModeLayout is called. Changing the unit of
' measure can swap the sale price and MRP, and saves the first-unit values so they can be
' restored. Keyboard handlers turn Enter into forward focus moves and Shift+Enter into backward
' moves. The e-way bill and e-invoice handlers check the license flag, user rights, GSP login,
' customer GSTIN and HSN codes before opening their dialogs, then toggle the matching generate,
' print and cancel menu items.
Partial Public Class InvoiceForm
    Inherits Form

    ''' <summary>
    ''' discountType is "PERCENT" or "AMOUNT"; any other value changes nothing. An amount is turned
    ''' into one percentage that is spread evenly over all lines, so both modes end with the same
    ''' per-line columns.
    ''' </summary>
    Private Sub ApplyDiscount(ByVal discountType As String, ByVal discountInput As String)
        If discountType = "PERCENT" Then
            ' A DiscountValue of zero or less means there is nothing to discount, so the rows are
            ' left exactly as they are.
            If Me.DiscountValue <= 0 Then Exit Sub

            Dim percentText As String = Trim(discountInput)
            ' Prefixing "0" makes an input like ".5" get stored as "0.5" in DiscountPercent. Val
            ' already reads ".5" as 0.5, so only the stored text changes.
            If percentText.StartsWith(".") Then
                percentText = "0" & Trim(discountInput)
            End If

            Dim rowIndex As Integer = 0
            Dim lineQty As String = String.Empty
            Dim lineSalePrice As String = String.Empty
            Dim pri As String = String.Empty
            Dim finalpri As String = String.Empty
            ' rowIndex counts along with the For Each, so Rows(rowIndex) is the same row as dr.
            ' Any reordering or filtering of the loop would write results to the wrong rows.
            For Each dr As DataRow In _itemsTable.Rows

                ' Val turns blank or non-numeric cells into 0. The results are kept as strings and
                ' passed through Val again when used.
                lineQty = Val(dr("UIQty").ToString)
                lineSalePrice = Val(dr("SalePrice").ToString)
                pri = Val(dr("FinalSalePrice"))
                Dim gp As Decimal = Nothing

                ' A line with no positive quantity gets a total of 0, formatted. Its
                ' FinalSalePrice is still recalculated below.
                If Val(lineQty) <= 0 Then
                    finalpri = AppUtilities.FormatAmount(gp)
                Else
                    ' Worked example: qty 3 at price 200 with 10% gives gp 600, a discount of 60
                    ' and a TotalPrice of FormatAmount(540.00).
                    gp = Val(lineQty) * Val(lineSalePrice)
                    Dim lineDiscount As Decimal
                    lineDiscount = Nothing
                    If Val(percentText) > 0 Then
                        lineDiscount = gp * Val(percentText) / 100
                    End If
                    gp = gp - lineDiscount

                    finalpri = AppUtilities.FormatAmount(Decimal.Round(gp, 2))

                End If

                ' FinalSalePrice is the discounted unit price, not the line total. For example,
                ' 200 at 10% gives 200 - 20 = 180.00. An empty or zero input keeps the plain sale
                ' price.
                If discountInput = String.Empty OrElse Val(discountInput) = 0 Then
                    pri = lineSalePrice
                Else
                    Dim apic2 As Decimal = Val(lineSalePrice) * Val(discountInput) / 100
                    apic2 = Val(lineSalePrice) - apic2
                    pri = Decimal.Round(apic2, 2)
                End If

                _itemsTable.Rows(rowIndex).Item("FinalSalePrice") = pri
                ' The percentage is stored as the trimmed text, so it keeps whatever decimals the
                ' user typed.
                _itemsTable.Rows(rowIndex).Item("DiscountPercent") = percentText

                _itemsTable.Rows(rowIndex).Item("TotalPrice") = finalpri
                rowIndex += 1
            Next
            rowIndex = 0
            ItemsGridView.Refresh()
            ' ApplyTaxModeLayout runs only after every row is rewritten, so it sees the final
            ' column values.
            Me.ApplyTaxModeLayout()
        End If
        ' An amount discount first resets every line to its undiscounted values. It then turns the
        ' amount into a percentage of DiscountValue and re-applies that percentage to each line.
        If discountType = "AMOUNT" Then
            If Me.DiscountValue = 0 Then Exit Sub

            Dim rowIndex As Integer = 0
            Dim lineQty As String = String.Empty
            Dim lineSalePrice As String = String.Empty
            Dim pri As String = String.Empty
            Dim finalpri As String = String.Empty
            ' In this reset pass lineDiscount is always 0, so TotalPrice becomes qty × price.
            ' DiscountPercent is set to 0 and FinalSalePrice to the sale price.
            For Each dr As DataRow In _itemsTable.Rows

                lineQty = Val(dr("UIQty").ToString)
                lineSalePrice = Val(dr("SalePrice").ToString)
                Dim gp As Decimal = Nothing

                If Val(lineQty) <= 0 Then
                    finalpri = AppUtilities.FormatAmount(gp)
                Else
                    gp = Val(lineQty) * Val(lineSalePrice)
                    Dim lineDiscount As Decimal
                    lineDiscount = Nothing

                    gp = gp - lineDiscount

                    finalpri = AppUtilities.FormatAmount(Decimal.Round(gp, 2))
                End If

                pri = lineSalePrice

                _itemsTable.Rows(rowIndex).Item("DiscountPercent") = 0

                _itemsTable.Rows(rowIndex).Item("TotalPrice") = finalpri
                _itemsTable.Rows(rowIndex).Item("FinalSalePrice") = pri
                rowIndex += 1
            Next
            rowIndex = 0
            ItemsGridView.Refresh()
            Me.ApplyTaxModeLayout()
            Dim disp As Decimal = Nothing
            ' discountInput is converted implicitly from its string. Worked example: 50 off a
            ' DiscountValue of 500 gives disp = 10.00, so each line is cut by 10%.
            disp = Math.Round((discountInput / Me.DiscountValue) * 100, 2)
            ' A ratio below 0 or above 100 skips the second pass, which leaves the rows in their
            ' reset, undiscounted state.
            If disp >= 0 AndAlso disp <= 100 Then
                rowIndex = 0
                For Each dr As DataRow In _itemsTable.Rows

                    lineQty = Val(dr("UIQty").ToString)
                    lineSalePrice = Val(dr("SalePrice").ToString)
                    Dim lineTotal As Decimal
                    lineTotal = Nothing
                    If Val(lineQty) <= 0 Then
                        finalpri = AppUtilities.FormatAmount(lineTotal)
                    Else
                        lineTotal = Val(lineQty) * Val(lineSalePrice)
                        Dim lineDiscount As Decimal
                        lineDiscount = Nothing
                        If Val(disp) > 0 Then
                            lineDiscount = lineTotal * Val(disp) / 100
                        End If
                        lineTotal = lineTotal - lineDiscount

                        finalpri = AppUtilities.FormatAmount(Decimal.Round(lineTotal, 2))

                    End If

                    ' The unit price gets the same percentage. For example, 200 at disp 10 gives
                    ' 180.00.
                    pri = Decimal.Round(CDec(Val(lineSalePrice) - Val(lineSalePrice) * Val(disp) / 100), 2)
                    _itemsTable.Rows(rowIndex).Item("FinalSalePrice") = pri
                    _itemsTable.Rows(rowIndex).Item("DiscountPercent") = disp
                    _itemsTable.Rows(rowIndex).Item("TotalPrice") = finalpri
                    rowIndex += 1
                Next
                rowIndex = 0
                ItemsGridView.Refresh()
                Me.ApplyTaxModeLayout()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Opens only when the grid has rows. GrandTotal is passed to the dialog as mamt, and on OK the
    ''' dialog's chosen type and value are forwarded to ApplyDiscount.
    ''' </summary>
    Private Sub OpenDiscountDialog(ByVal sender As Object, ByVal e As EventArgs) Handles ItemDiscountMenuItem.Click
        If _itemsTable.Rows.Count > 0 Then
            Dim f As New DiscountDialog
            f.mamt = Me.GrandTotal
            Dim r As DialogResult = f.ShowDialog(Me)
            If r = Windows.Forms.DialogResult.OK Then
                ' The type text "Percent" or "Amount" is mapped to the upper-case keys that
                ' ApplyDiscount expects. An empty value applies nothing.
                If f._selectedValue <> String.Empty And f._selectedType = "Percent" Then
                    Me.ApplyDiscount("PERCENT", f._selectedValue)

                End If
                If f._selectedValue <> String.Empty And f._selectedType = "Amount" Then
                    Me.ApplyDiscount("AMOUNT", f._selectedValue)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs only when Defaults.ShowLogo is set. Index 0 is the first unit and index 1 the second;
    ''' any other index does nothing.
    ''' </summary>
    Private Sub ProcessItemLookup(ByVal sender As Object, ByVal e As EventArgs) Handles UomComboBox.SelectedIndexChanged
        If Defaults.ShowLogo = True Then
            Select Case Me.UomComboBox.SelectedIndex

                Case 0
                    ' Case 0 restores the values saved by the first switch to case 1. _firstUnitPricesSaved is
                    ' never cleared, so those first saved values are reused on every switch back.
                    If _firstUnitPricesSaved = True Then
                        Me.SalePriceTextBox.Text = CDec(Me._firstUnitSalePrice)
                        Me.MrpTextBox.Text = _firstUnitMrp
                        _connection.Open()
                        ' Restores the first-unit view with a conversion factor of 1 and the last
                        ' saved minimum sale price.
                        ShowProductDetails(BillingData.GetProductIdByName(Trim(ItemTextBox.Text)), "PRODUCT MASTER", String.Empty, Me.MrpTextBox.Text, Me._lastMinSalePrice, Trim(Me.UomComboBox.Text), Val("1"))
                        _connection.Close()
                    End If
                Case 1
                    ' On the first switch to the second unit, the current sale price and MRP are
                    ' saved, and _firstUnitPricesSaved is set so later switches don't overwrite them.
                    If _firstUnitPricesSaved = False Then
                        Me._firstUnitSalePrice = CDec(Val(Trim(Me.SalePriceTextBox.Text)))
                        Me._firstUnitMrp = Trim(Me.MrpTextBox.Text)
                        _firstUnitPricesSaved = True
                    End If
                    ' The returned array is read as: 0 sale price, 1 MRP, 2 minimum sale price, 3
                    ' conversion factor.
                    Dim dau() As String = AppUtilities.CalculateSecondUnitPrice(CurrentVoucherId, Trim(ItemTextBox.Text), 1, Trim(SalePriceTextBox.Text))
                    SalePriceTextBox.Text = dau(0)
                    MrpTextBox.Text = dau(1)
                    ' A whole-number MRP is shown without decimals, so "120.00" becomes "120"
                    ' while "120.5" stays as it is.
                    If MrpTextBox.Text <> String.Empty AndAlso Val(Me.MrpTextBox.Text) = CInt(Val(Me.MrpTextBox.Text)) Then
                        Me.MrpTextBox.Text = CInt(Val(Me.MrpTextBox.Text))
                    End If
                    Dim conversionFactor As String = dau(3)
                    ' An empty, zero or negative factor falls back to "1", so ShowProductDetails
                    ' never receives a factor of 0.
                    If conversionFactor = String.Empty OrElse Val(conversionFactor) <= 0 Then conversionFactor = "1"

                    Dim minSalePrice As String = dau(2)
                    ' The shared connection is opened just for the product-id lookup and detail
                    ' display, and closed right after.
                    _connection.Open()
                    ShowProductDetails(BillingData.GetProductIdByName(Trim(Me.ItemTextBox.Text)), "PRODUCT MASTER", String.Empty, MrpTextBox.Text, minSalePrice, Trim(UomComboBox.Text), Val(conversionFactor))

                    _connection.Close()

            End Select
        End If
    End Sub
    ''' <summary>
    ''' Lets the MRP box accept only digits, control keys and one decimal point, with at most two
    ''' digits after the point.
    ''' </summary>
    Private Sub ValidateDecimalKeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles MrpTextBox.KeyPress

        If Char.IsNumber(e.KeyChar) = False AndAlso Char.IsControl(e.KeyChar) = False AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Exit Sub
        End If
        If Me.MrpTextBox.Text.Contains(".") And e.KeyChar = "." Then e.Handled = True
        ' Example: in "12.34" the point is at index 2 and 5 - 2 = 3, so a digit typed after the
        ' point is refused. A digit typed before the point is still allowed.
        If Me.MrpTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso Me.MrpTextBox.SelectionStart > Me.MrpTextBox.Text.IndexOf(".") AndAlso Me.MrpTextBox.Text.Length - Me.MrpTextBox.Text.IndexOf(".") = 3 Then e.Handled = True
    End Sub
    Private Sub OnItemSearchClick(ByVal sender As Object, ByVal e As EventArgs) Handles SearchItemButton.Click
        Me.ItemTextBox.Focus()
        Me.ShowItemPicker()
    End Sub
    ''' <summary>
    ''' Opens the product search dialog. On OK with a selection, the chosen value is put in
    ''' ItemTextBox and loaded as the product name.
    ''' </summary>
    Private Sub ShowItemPicker()
        Dim f As New ProductSearchForm
        Dim r As DialogResult = f.ShowDialog(Me)
        If r = Windows.Forms.DialogResult.OK Then
            If String.Empty <> f._selectedItemId Then

                ' The text box handlers are detached so that setting Text and moving focus don't
                ' trigger suggestion filtering or search-key handling on top of the load.
                RemoveHandler ItemTextBox.KeyDown, AddressOf OnProductSearchKeyDown
                RemoveHandler ItemTextBox.Leave, AddressOf OnProductSearchLeave
                RemoveHandler ItemTextBox.TextChanged, AddressOf FilterProductSuggestions

                ItemTextBox.Text = f._selectedItemId
                LoadProductByName(f._selectedItemId)
                Me.ItemTextBox.Focus()

                ' The handlers are re-attached in the same set of three, so each one stays
                ' subscribed exactly once.
                AddHandler ItemTextBox.KeyDown, AddressOf OnProductSearchKeyDown
                AddHandler ItemTextBox.Leave, AddressOf OnProductSearchLeave
                AddHandler ItemTextBox.TextChanged, AddressOf FilterProductSuggestions
            End If
            ' After OK, the fallback focus below is skipped, so focus goes back only on cancel or
            ' when the selection is empty.
            Exit Sub
        End If
        Me.ItemTextBox.Focus()
    End Sub

    ''' <summary>
    ''' Has no Handles clause, so it runs only if it is wired up elsewhere. It stores the chosen
    ''' price category and refreshes the price label.
    ''' </summary>
    Private Sub OpenTaxModeSelector(ByVal sender As Object, ByVal e As EventArgs)
        Dim fa As New SetPriceCategoryForm
        If fa.ShowDialog = DialogResult.OK Then
            Me._priceCategory = fa._selectedCategory
            UpdatePriceLabel()

        End If
    End Sub


    ''' <summary>
    ''' Form-level KeyPress handler that moves focus on Enter. Its special cases are chosen by the
    ''' active control's Name string.
    ''' </summary>
    Private Sub HandleKeyNavigation(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Me.KeyPress
        Select Case Me.ActiveControl.Name
            ' Controls with these names get no handling at all from this form handler.
            Case "cmbstate", "cmbuom", "cmbitemtax", "cmbcess", "cmbshippingtax"
                Exit Sub
            Case "txtcode"
                ' When auto-add is on and the tag type is "Item Tag", Enter in the code box is
                ' left alone, so it stays with the code box.
                If My.Forms.DashboardForm.AutoAddItem And Me.TagTypeBox.SelectedItem = "Item Tag" And _allowItemTag Then
                    Exit Sub
                End If
            Case "txtqty"
                ' Enter in quantity with no item entered jumps straight to the overall discount
                ' box instead of the next tab stop.
                If Trim(Me.ItemTextBox.Text) = "" Then
                    If e.KeyChar = Chr(Keys.Enter) OrElse e.KeyChar = Chr(Keys.Return) Then
                        Me.AllDiscountBox.Focus()
                        e.Handled = True
                        Exit Sub
                    End If
                End If
        End Select

        ' The Shift test is a bitmask, so Shift held with other modifiers still counts as Shift
        ' and sends Shift+Tab.
        If (Control.ModifierKeys And Keys.Shift) = Keys.Shift AndAlso e.KeyChar = Chr(Keys.Enter) Then
            SendKeys.Send("+{TAB}")
            e.Handled = True
            Exit Sub
        End If

        If e.KeyChar = Chr(Keys.Enter) OrElse e.KeyChar = Chr(Keys.Return) Then
            SendKeys.Send("{TAB}")
            e.Handled = True
        End If

    End Sub
    Private Sub OnCodeKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CodeTextBox.KeyDown
        Me.HandleEnterAsTab(sender, e)
    End Sub
    Private Sub UomComboBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles UomComboBox.KeyDown
        Me.HandleEnterAsTab(sender, e)
    End Sub
    Private Sub ItemTaxBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ItemTaxBox.KeyDown
        Me.HandleEnterAsTab(sender, e)
    End Sub
    Private Sub CessBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CessBox.KeyDown
        Me.HandleEnterAsTab(sender, e)
    End Sub
    Private Sub ShippingTaxBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ShippingTaxBox.KeyDown
        Me.HandleEnterAsTab(sender, e)
    End Sub
    ''' <summary>
    ''' The KeyDown version of Enter-as-Tab: it moves through tab stops in nested containers and
    ''' wraps around at the ends.
    ''' </summary>
    Private Sub HandleEnterAsTab(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' This requires Shift alone. With Ctrl+Shift+Enter the comparison fails, and the plain
        ' Enter branch moves focus forward.
        If Control.ModifierKeys = Keys.Shift AndAlso e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(DirectCast(sender, Control), False, True, True, True)
            e.Handled = True
            Exit Sub
        End If
        If e.KeyCode = Keys.Enter OrElse e.KeyCode = Keys.Return Then
            Me.SelectNextControl(DirectCast(sender, Control), True, True, True, True)
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Shift+Enter in the overall discount box returns to ItemTextBox, the reverse of the
    ''' quantity-box jump.
    ''' </summary>
    Private Sub OnShiftEnterFocusItem(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles AllDiscountBox.KeyDown
        If e.KeyCode = Keys.Enter AndAlso Control.ModifierKeys = Keys.Shift Then
            Me.ItemTextBox.Focus()
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' With ShowWatermark on, the item box shrinks by 81 px (381 → 300). The unit and quantity
    ''' columns move 81 px left (542 → 461, 613 → 532), and the free-quantity column takes the place
    ''' quantity has otherwise.
    ''' </summary>
    Private Sub ApplyColumnLayout()
        If Defaults.ShowWatermark = True Then

            ItemTextBox.Width = 300
            AddItemButton.Location = New Point(409, 148)
            SearchItemButton.Location = New Point(436, 148)
            ItemsListBox.Width = 371

            Caption29Label.Location = New Point(458, 149)
            ClientLabel.Location = New Point(484, 148)
            AreaCalculatorLink.Location = New Point(493, 148)
            UomComboBox.Location = New Point(461, 168)

            Caption37Label.Location = New Point(530, 149)
            NoteLabelTwo.Location = New Point(557, 148)
            QtyTextBox.Location = New Point(532, 168)

            FreeQtyLabel.Location = New Point(611, 149)
            FreeQtyBox.Location = New Point(613, 168)

            FreeQtyLabel.Visible = True
            FreeQtyBox.Visible = True

        Else
            FreeQtyLabel.Visible = False
            FreeQtyBox.Visible = False

            Caption37Label.Location = New Point(611, 149)
            NoteLabelTwo.Location = New Point(638, 148)
            QtyTextBox.Location = New Point(613, 168)

            Caption29Label.Location = New Point(539, 149)
            ClientLabel.Location = New Point(565, 148)
            AreaCalculatorLink.Location = New Point(574, 148)
            UomComboBox.Location = New Point(542, 168)

            ItemTextBox.Width = 381
            AddItemButton.Location = New Point(490, 148)
            SearchItemButton.Location = New Point(517, 148)
            ItemsListBox.Width = 452

        End If


    End Sub

    ''' <summary>
    ''' Any TCS selection change re-runs the tax layout.
    ''' </summary>
    Private Sub TcsCombo_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TcsCombo.SelectedIndexChanged
        Me.ApplyTaxModeLayout()
    End Sub
    ''' <summary>
    ''' Checks the report right and at least one grid row, then passes the item table to the
    ''' profitability form with the "INVOICE" filter.
    ''' </summary>
    Private Sub OnProfitMarginReportClick(ByVal sender As Object, ByVal e As EventArgs) Handles ProfitButton.Click

        If UserRights.IsAllowed("invoicewise_profit_margin_report", "View") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If ItemsGridView.RowCount <= 0 Then
            MessageBox.Show("Please add atleast one item in invoice!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Dim f As New ProfitabilityForm()
        f._resultTable = _itemsTable
        f._itemFilter = "INVOICE"
        ' The category filter is set only once the invoice has a document number.
        If Me._documentNumber <> String.Empty Then
            f._categoryFilter = _documentNumber
        End If

        f.ShowDialog()
    End Sub

    ''' <summary>
    ''' Any edit to the customer GSTIN hides the verified image. Nothing here shows it again.
    ''' </summary>
    Private Sub HideSummaryPanel(ByVal sender As Object, ByVal e As EventArgs) Handles ClientGstinTextBox.TextChanged
        If Me.GstVerifiedImage.Visible Then
            Me.GstVerifiedImage.Visible = False
        End If
        Exit Sub

    End Sub
    ''' <summary>
    ''' Each menu item follows its own flag: the General item's visibility follows UsePriceCategory,
    ''' e-way bill enablement follows ShowAmount, and e-invoice enablement follows ShowTerms.
    ''' </summary>
    Private Sub UpdateButtonStates()
        If My.Forms.DashboardForm.UsePriceCategory = True Then
            GeneralMenuItem.Visible = True
        Else
            GeneralMenuItem.Visible = False
        End If
        If Defaults.ShowAmount = True Then
            EWayBillMenuItem.Enabled = True
        Else
            EWayBillMenuItem.Enabled = False
        End If
        If Defaults.ShowTerms = True Then
            EInvoiceMenuItem.Enabled = True
        Else
            EInvoiceMenuItem.Enabled = False
        End If
    End Sub

    Private Sub OnCloseClick(ByVal sender As Object, ByVal e As EventArgs) Handles CloseButton.Click
        Me.Close()
        Return
    End Sub
    ''' <summary>
    ''' The checks run in order: license flag, user right, GSP login, customer GSTIN, then HSN
    ''' codes. The first failing check shows its message and stops.
    ''' </summary>
    Private Sub OnGenerateEWayBillClick(ByVal sender As Object, ByVal e As EventArgs) Handles GenerateEWayBillMenuItem.Click
        If Defaults.ShowMrp = False Then
            MessageBox.Show("Oops!! It seems that you are trying to use paid feature." & Environment.NewLine & Environment.NewLine & "You are using limited version of this application which is available free of cost. However, you may activate license to use full version without any limitations.", "Limited Version Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If UserRights.IsAllowed("global_allow_ewaybill", "Add") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If ApiContext.UserGstin = String.Empty Then
            MessageBox.Show("Please register GSP login before generating e-way bill!!" & Environment.NewLine & Environment.NewLine & "Go to Settings >> Taxation >> Configure GSP Data", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If Trim(Me.ClientGstinTextBox.Text) = "" Then
            MessageBox.Show("Please enter customer GSTIN before generating e-way bill!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.ClientGstinTextBox.Focus()
            Exit Sub
        End If

        If Me.ValidateHsnCodes() = False Then
            Exit Sub
        End If

#If False Then
        Dim ew As New GenerateEwayBillForm

        If Me.BillToComboBox.SelectedItem = "Customer A/c" Then
            Dim cusid As String = String.Empty
            cusid = Me.FindClientId(Trim(ClientCombo.Text), Trim(Me.MobileTextBox.Text))
            ew._clientId = cusid
        End If

        ew._savedClientGstin = Trim(Me.ClientGstinTextBox.Text)
        ew._invoiceId = Me._documentNumber
        If ew.ShowDialog = Windows.Forms.DialogResult.OK Then
            If ew._ewayBillNumber <> String.Empty Then
                EwayBillNoTextBox.Text = ew._ewayBillNumber
                EwayBillNoTextBox.Enabled = False
                Me.EWayBillGenerated = ew._ewayBillGenerated
                Me.CancelEWayBillMenuItem.Visible = True
                Me.PrintEWayBillMenuItem.Visible = True
                Me.GenerateEWayBillMenuItem.Visible = False
                PrintEWayBillMenuItem.PerformClick()
            End If
        End If
#End If
    End Sub

    ''' <summary>
    ''' Returns True when at least one non-service item has a negative stock balance, after listing
    ''' those items in a message. Returns False when none do.
    ''' </summary>
    Public Function ValidateStockAvailability() As Boolean
        Dim CreateDataTable As New DataTable

        CreateDataTable.Columns.Add("ItemId", GetType(Integer))
        CreateDataTable.Columns.Add("ItemName", GetType(String))
        CreateDataTable.Columns.Add("Qty", GetType(Decimal))

        Dim rowindexcheck As Integer = 0
        For Each dr As DataRow In _itemsTable.Rows
            rowindexcheck = 0
            ' Quantities are merged per ItemId. When no row matches, FirstOrDefault gives Nothing
            ' and IndexOf returns -1, so a new row is added. For example, item 7 with quantities 2
            ' and 3 becomes one row with 5.
            rowindexcheck = CreateDataTable.Rows.IndexOf(CreateDataTable.Select(String.Format("ItemId = {0}", dr("ItemId"))).FirstOrDefault)
            If rowindexcheck < 0 Then
                CreateDataTable.Rows.Add(CInt(dr("ItemId").ToString), dr("ItemName").ToString, dr("Qty").ToString)
            Else
                CreateDataTable.Rows(rowindexcheck).Item("Qty") = Val(dr("Qty").ToString) + Val(CreateDataTable.Rows(rowindexcheck).Item("Qty"))
            End If
        Next

        Dim bvc As String = String.Empty
        For Each dr As DataRow In CreateDataTable.Rows
            ' Items whose product type is "Service" are never reported. The check compares the
            ' stored stock balance against zero.
            If BillingData.GetProductTypeByName(dr("ItemName").ToString) <> "Service" AndAlso BillingData.GetItemStockBalance(dr("ItemId")) < 0 Then
                If bvc = String.Empty Then
                    bvc = dr("ItemName").ToString & Environment.NewLine
                Else
                    bvc = bvc & dr("ItemName").ToString & Environment.NewLine
                End If
            End If
        Next

        If bvc = String.Empty Then
            Return False
        End If
        MessageBox.Show("Following items are not in stock:" & Environment.NewLine & bvc, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        bvc = String.Empty
        CreateDataTable = Nothing
        Return True
    End Function

    ''' <summary>
    ''' Each of the three menu items sets price category 0, 1 or 2 and refreshes the label.
    ''' </summary>
    Private Sub SalePrice1MenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SalePrice1MenuItem.Click
        Me._priceCategory = 0
        Me.UpdatePriceLabel()
    End Sub

    Private Sub SalePrice2MenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SalePrice2MenuItem.Click
        Me._priceCategory = 1
        Me.UpdatePriceLabel()
    End Sub

    Private Sub SalePrice3MenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SalePrice3MenuItem.Click
        Me._priceCategory = 2
        Me.UpdatePriceLabel()
    End Sub
    ''' <summary>
    ''' Also triggered by PerformClick right after an e-way bill is generated.
    ''' </summary>
    Private Sub PrintEWayBillMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PrintEWayBillMenuItem.Click
        Dim f As New PdfPrintExportForm()
        f._documentType = "EWay Bill"
        f._documentLinkId = _documentNumber
        f.ShowDialog()

    End Sub
    ''' <summary>
    ''' On a confirmed cancel, every e-way bill UI change is undone: the number is cleared, the box
    ''' is editable again and the generate item comes back.
    ''' </summary>
    Private Sub OnCancelEWayBillClick(ByVal sender As Object, ByVal e As EventArgs) Handles CancelEWayBillMenuItem.Click
        If UserRights.IsAllowed("global_allow_ewaybill", "Add") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim ew As New CancelEWayBillForm
        ew._invoiceId = Me._documentNumber
        If ew.ShowDialog = Windows.Forms.DialogResult.OK Then
            CancelEWayBillMenuItem.Visible = False
            PrintEWayBillMenuItem.Visible = False
            GenerateEWayBillMenuItem.Visible = True
            EWayBillGenerated = False
            EwayBillNoTextBox.Enabled = True
            EwayBillNoTextBox.Text = ""
        End If

    End Sub
    ''' <summary>
    ''' Gate order: license flag, GSP login, GSTIN, user right, HSN codes, then the cancellation
    ''' check. Each failure shows its message and stops.
    ''' </summary>
    Private Sub OnGenerateEInvoiceClick(ByVal sender As Object, ByVal e As EventArgs) Handles GenerateEInvoiceMenuItem.Click
        If Defaults.ShowWarranty = False Then
            MessageBox.Show("Oops!! It seems that you are trying to use paid feature." & Environment.NewLine & Environment.NewLine & "You are using limited version of this application which is available free of cost. However, you may activate license to use full version without any limitations.", "Limited Version Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If ApiContext.UserGstin = String.Empty Then
            MessageBox.Show("Please register GSP login before generating e-invoice!!" & Environment.NewLine & Environment.NewLine & "Go to Settings >> Taxation >> Configure GSP Data", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If Trim(Me.ClientGstinTextBox.Text) = "" Then
            MessageBox.Show("Please enter customer GSTIN before generating e-invoice!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.ClientGstinTextBox.Focus()
            Exit Sub
        End If


        If UserRights.IsAllowed("global_allow_einvoice", "Add") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If Me.ValidateHsnCodes() = False Then
            Exit Sub
        End If
        ' An invoice that has been cancelled can't be submitted again, even though cancelling
        ' brings the generate item back.
        If IsInvoiceCancelled() Then
            MessageBox.Show("You cannot re-generate e-invoice once cancelled!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim ew As New GenerateInvoiceForm

        ' A client id is looked up by name and mobile only for "Customer A/c" billing. Other
        ' bill-to choices leave it unset.
        If Me.BillToComboBox.SelectedItem = "Customer A/c" Then
            Dim cusid As String = String.Empty
            cusid = Me.FindClientId(Trim(ClientCombo.Text), Trim(Me.MobileTextBox.Text))
            ew._clientId = cusid
        End If

        ew._clientGstinValue = Trim(Me.ClientGstinTextBox.Text)
        ew._invoiceId = Me._documentNumber
        ' On success, the generated flag comes from the dialog, the menus switch to cancel and
        ' print, and PerformClick opens the print/download form at once.
        If ew.ShowDialog = Windows.Forms.DialogResult.OK Then
            EInvoiceGenerated = ew._isGenerated
            CancelActionMenuItem.Visible = True
            PrintDownloadMenuItem.Visible = True
            GenerateEInvoiceMenuItem.Visible = False
            PrintDownloadMenuItem.PerformClick()
        End If

    End Sub
    Private Sub PrintDownloadMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PrintDownloadMenuItem.Click
        Dim f As New PdfPrintExportForm()
        f._documentType = "EInvoice"
        f._documentLinkId = _documentNumber
        f.ShowDialog()

    End Sub

    ''' <summary>
    ''' Reverses the UI state set on generation once cancellation is confirmed. The generate handler
    ''' still checks IsInvoiceCancelled before any new attempt.
    ''' </summary>
    Private Sub OnCancelEInvoiceClick(ByVal sender As Object, ByVal e As EventArgs) Handles CancelActionMenuItem.Click
        If UserRights.IsAllowed("global_allow_einvoice", "Add") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim ew As New CancelInvoiceForm
        ew._invoiceId = Me._documentNumber
        If ew.ShowDialog = Windows.Forms.DialogResult.OK Then
            CancelActionMenuItem.Visible = False
            PrintDownloadMenuItem.Visible = False
            GenerateEInvoiceMenuItem.Visible = True
            EInvoiceGenerated = False
        End If
    End Sub

End Class
