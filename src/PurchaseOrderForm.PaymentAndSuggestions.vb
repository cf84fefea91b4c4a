' Handles the payment and item-entry side of the purchase order form. Keystroke filters keep
' numeric boxes to digits, one decimal point and two decimals, and Leave handlers add a leading
' zero. Text handlers clamp percentages and recompute the line total and balance. Active product
' names are loaded into _productNames, filtered into ItemsList on each ItemBox keystroke and
' walked with the arrow keys. Picking a name goes through CommitProductName, which loads the
' product, and _keepSuggestions stops ItemBox's Leave handler from hiding the list while focus
' moves into it. Entering the purchase price shows past purchases for the product, and arrow keys
' switch between this supplier and all suppliers.
Partial Public Class PurchaseOrderForm
    Inherits Form

    ''' <summary>
    ''' When True, CommitProductName leaves ItemBox as typed and skips the product lookup.
    ''' </summary>
    Dim _skipProductLookup As Boolean
    ''' <summary>
    ''' Key is the product name as stored and is what the list shows; value is its lower-case form
    ''' and is what searches match against. Dictionary.Add throws on a duplicate key, so it must be
    ''' emptied before LoadProductNames runs again.
    ''' </summary>
    Dim _productNames As New Dictionary(Of String, String)
    ''' <summary>
    ''' Set whenever the suggestion list is shown or given focus, so the next ItemBox Leave is
    ''' passed over once instead of hiding the list; that Leave handler resets it.
    ''' </summary>
    Dim _keepSuggestions As Boolean
    ''' <summary>
    ''' Set True when the cess drop-down list closes.
    ''' </summary>
    Dim _cessListClosed As Boolean
    ''' <summary>
    ''' Accepts digits, control keys such as Backspace, and at most one decimal point. A digit typed
    ''' after the point is refused once two decimals exist. A digit typed before the point is still
    ''' accepted.
    ''' </summary>
    Private Sub CessKeyPress(sender As Object, e As KeyPressEventArgs) Handles CessCombo.KeyPress
        If (Not Char.IsNumber(e.KeyChar)) AndAlso (Not Char.IsControl(e.KeyChar)) AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Exit Sub
        End If
        ' Handled is set here without exiting; the checks below act only on digits, so a second
        ' point stays refused.
        If (CessCombo.Text.Contains(".")) And (e.KeyChar = ".") Then
            e.Handled = True
        End If
        If CessCombo.Text.Contains(".") Then
            If Char.IsNumber(e.KeyChar) Then
                If CessCombo.SelectionStart > CessCombo.Text.IndexOf(".") Then
                    ' Example: for "12.50" the point is at index 2 and the length is 5, so 5 - 2 =
                    ' 3 and a third decimal is refused.
                    If CessCombo.Text.Length - CessCombo.Text.IndexOf(".") = 3 Then
                        e.Handled = True
                    End If
                End If
            End If
        End If
    End Sub
    Private Sub CessLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CessCombo.Leave
        ' Only positive values are touched, e.g. ".5" becomes "0.5"; empty or zero text is left as
        ' it is.
        If Not Val(CessCombo.Text) <= 0 Then
            If Trim(CessCombo.Text).StartsWith(".") Then CessCombo.Text = "0" & Trim(CessCombo.Text)
        End If
    End Sub
    Private Sub DiscountLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ProductDiscountBox.Leave
        ' Same leading-zero rule as the cess box, applied to the line discount.
        If Not Val(ProductDiscountBox.Text) <= 0 Then
            If Trim(ProductDiscountBox.Text).StartsWith(".") Then ProductDiscountBox.Text = "0" & Trim(ProductDiscountBox.Text)
        End If
    End Sub
    ''' <summary>
    ''' Acts only while the discount box has focus, so text set from code while focus is elsewhere
    ''' leaves TotalPriceTextBox2 unchanged.
    ''' </summary>
    Private Sub RecalculateNetAmount(sender As Object, e As EventArgs) Handles ProductDiscountBox.TextChanged
        If ProductDiscountBox.Focused Then
            Dim totalAmount, discountAmount As Decimal
            totalAmount = 0
            ' A zero, empty or non-numeric quantity shows a total of 0.
            If Val(QuantityTextBox2.Text) <= 0 Then
                TotalPriceTextBox2.Text = AppUtilities.FormatAmount(Math.Round(totalAmount, 2))
            Else
                ' Example: quantity 4 at price 250 with 10% discount gives 1000 - 100 = 900.
                totalAmount = (Val(QuantityTextBox2.Text) * Val(PurchasePriceTextBox2.Text))
                discountAmount = 0
                If Val(ProductDiscountBox.Text) > 0 Then discountAmount = (totalAmount * Val(ProductDiscountBox.Text) / 100)
                totalAmount = totalAmount - discountAmount
                TotalPriceTextBox2.Text = AppUtilities.FormatAmount(Math.Round(totalAmount, 2))
            End If
            ' The clamp runs after the total is shown; setting "100" raises TextChanged again
            ' while focused, which recomputes the total at 100% (zero). Moving the caret to the
            ' end keeps typing after the clamped value.
            If Val(ProductDiscountBox.Text) > 100 Then
                ProductDiscountBox.Text = "100"
                ProductDiscountBox.Select(ProductDiscountBox.Text.Length, 0)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Hides the label first, so any status other than the three cases leaves no badge showing.
    ''' </summary>
    Private Sub ApplyStatusStyle(status As String)
        DocumentStatusLabel2.Visible = False
        Select Case status
            Case "OPEN"
                DocumentStatusLabel2.Visible = True
                DocumentStatusLabel2.Text = "OPEN"
                DocumentStatusLabel2.BackColor = Color.Green
                DocumentStatusLabel2.ForeColor = Color.White
            Case "OVERDUE"
                DocumentStatusLabel2.Visible = True
                DocumentStatusLabel2.Text = "OVERDUE"
                DocumentStatusLabel2.BackColor = Color.Orange
                DocumentStatusLabel2.ForeColor = Color.White
            Case "CLOSED"
                DocumentStatusLabel2.Visible = True
                DocumentStatusLabel2.Text = "CLOSED"
                DocumentStatusLabel2.BackColor = Color.Red
                DocumentStatusLabel2.ForeColor = Color.White
        End Select
    End Sub
    ''' <summary>
    ''' Every branch clears the transaction box; only Cash also disables it. The other modes enable
    ''' it with a 20-character limit and differ only in the caption.
    ''' </summary>
    Private Sub PaymentModeChanged(sender As Object, e As EventArgs) Handles PaymentModeCombo.SelectedIndexChanged
        Select Case PaymentModeCombo.SelectedItem
            Case "Cash"
                TransactionIdLabel2.Text = "Txn. ID"
                TransactionIdBox.Enabled = False
                TransactionIdBox.Text = ""
            Case "Cheque"
                TransactionIdLabel2.Text = "Cheque No."
                TransactionIdBox.Enabled = True
                TransactionIdBox.MaxLength = 20
                TransactionIdBox.Text = ""
            Case "Card Payment"
                TransactionIdLabel2.Text = "Last 5 Digit"
                TransactionIdBox.MaxLength = 20
                TransactionIdBox.Enabled = True
                TransactionIdBox.Text = ""
            Case "Mobile Wallet"
                TransactionIdLabel2.Text = "Txn. ID"
                TransactionIdBox.MaxLength = 20
                TransactionIdBox.Enabled = True
                TransactionIdBox.Text = ""
            Case "Demand Draft"
                TransactionIdLabel2.Text = "D.D. No."
                TransactionIdBox.MaxLength = 20
                TransactionIdBox.Enabled = True
                TransactionIdBox.Text = ""
            Case "Bank Transfer"
                TransactionIdLabel2.Text = "Txn. ID"
                TransactionIdBox.MaxLength = 20
                TransactionIdBox.Enabled = True
                TransactionIdBox.Text = ""
            Case Else
                TransactionIdLabel2.Text = "Txn. ID"
                TransactionIdBox.MaxLength = 20
                TransactionIdBox.Enabled = True
                TransactionIdBox.Text = ""
        End Select
    End Sub
    ''' <summary>
    ''' Example: GrandTotal 1500 and paid "600" give 900. Val reads only the leading number, so
    ''' empty text counts as 0. The Decimal result is turned into text with no formatting.
    ''' </summary>
    Private Sub UpdateBalanceDue(ByVal sender As Object, ByVal e As System.EventArgs) Handles PaidAmountBox.TextChanged
        BalanceBox.Text = (GrandTotal - Val(PaidAmountBox.Text))
    End Sub
    ''' <summary>
    ''' Re-reads the shipping amount into ShippingCharge before any re-layout. The layout is redone
    ''' only while shipping is ticked.
    ''' </summary>
    Private Sub ShippingTaxChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ShippingTaxCombo.SelectedIndexChanged
        ShippingCharge = Val(ShippingAmountTextBox2.Text)
        If ShippingCheck.Checked Then ApplyTaxTypeLayout()
    End Sub
    ''' <summary>
    ''' Same refresh as the selection handler, plus a cap at 100. Setting "100" raises this handler
    ''' once more with a value that no longer exceeds the cap.
    ''' </summary>
    Private Sub PercentChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ShippingTaxCombo.TextChanged
        ShippingCharge = Val(ShippingAmountTextBox2.Text)
        If Val(ShippingTaxCombo.Text) > 100 Then
            ShippingTaxCombo.Text = "100"
            ShippingTaxCombo.Select(ShippingTaxCombo.Text.Length, 0)
        End If
        If ShippingCheck.Checked Then ApplyTaxTypeLayout()
    End Sub
    ''' <summary>
    ''' Same digit, single-point and two-decimal filter as CessKeyPress, applied to the paid amount.
    ''' </summary>
    Private Sub PaidAmountKeyPress(sender As Object, e As KeyPressEventArgs) Handles PaidAmountBox.KeyPress
        If (Not Char.IsNumber(e.KeyChar)) AndAlso (Not Char.IsControl(e.KeyChar)) AndAlso (e.KeyChar <> ".") Then
            e.Handled = True
            Exit Sub
        End If
        If (PaidAmountBox.Text.Contains(".")) And (e.KeyChar = ".") Then
            e.Handled = True
        End If
        If PaidAmountBox.Text.Contains(".") Then
            If Char.IsNumber(e.KeyChar) Then
                If PaidAmountBox.SelectionStart > PaidAmountBox.Text.IndexOf(".") Then
                    If PaidAmountBox.Text.Length - PaidAmountBox.Text.IndexOf(".") = 3 Then
                        e.Handled = True
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same keystroke filter for the shipping tax percentage.
    ''' </summary>
    Private Sub PercentKeyPress(sender As Object, e As KeyPressEventArgs) Handles ShippingTaxCombo.KeyPress
        If (Not Char.IsNumber(e.KeyChar)) AndAlso (Not Char.IsControl(e.KeyChar)) AndAlso (e.KeyChar <> ".") Then
            e.Handled = True
            Exit Sub
        End If
        If (ShippingTaxCombo.Text.Contains(".")) And (e.KeyChar = ".") Then
            e.Handled = True
        End If
        If ShippingTaxCombo.Text.Contains(".") Then
            If Char.IsNumber(e.KeyChar) Then
                If ShippingTaxCombo.SelectionStart > ShippingTaxCombo.Text.IndexOf(".") Then
                    If ShippingTaxCombo.Text.Length - ShippingTaxCombo.Text.IndexOf(".") = 3 Then
                        e.Handled = True
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same leading-zero rule for the shipping tax percentage.
    ''' </summary>
    Private Sub PercentLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ShippingTaxCombo.Leave
        If Not Val(ShippingTaxCombo.Text) <= 0 Then
            If Trim(ShippingTaxCombo.Text).StartsWith(".") Then ShippingTaxCombo.Text = "0" & Trim(ShippingTaxCombo.Text)
        End If


    End Sub
    ''' <summary>
    ''' Values above 999 are reset to "0" rather than capped at 999.
    ''' </summary>
    Private Sub ClampCessValue(ByVal sender As Object, ByVal e As System.EventArgs) Handles CessCombo.TextChanged
        If Val(CessCombo.Text) > 999 Then
            CessCombo.Text = "0"
            CessCombo.Select(CessCombo.Text.Length, 0)
        End If
    End Sub

    Private Sub FocusItemField(sender As Object, e As EventArgs) Handles BarcodeLabel2.Click
        CodeTextBox2.Focus()
    End Sub

#Region "Purchase Item Suggestion"
    ''' <summary>
    ''' Fills _lowStockTable from the "allactiveitems" lookup and copies each ProductName into
    ''' _productNames. _hasProducts is only ever set True here, never reset.
    ''' </summary>
    Private Sub LoadProductNames()
        _lowStockTable = BillingData.LoadLookupTable("allactiveitems")
        If _lowStockTable.Rows.Count > 0 Then _hasProducts = True
        For Each productRow As DataRow In _lowStockTable.Rows
            _productNames.Add(productRow("ProductName").ToString(), productRow("ProductName").ToString().ToLower())
        Next
    End Sub
    ''' <summary>
    ''' Case-insensitive substring match of the trimmed text against the lower-case values, listing
    ''' the original names.
    ''' </summary>
    Private Sub SearchTextChanged(sender As Object, e As EventArgs) Handles ItemBox.TextChanged
        If Trim(ItemBox.Text).Count > 0 Then
            ItemsList.Items.Clear()
            If _hasProducts Then
                Dim key As String = Trim(ItemBox.Text).ToLower()
                ' BeginUpdate/EndUpdate stop the list redrawing on each added item.
                ItemsList.BeginUpdate()
                For Each kvp As KeyValuePair(Of String, String) In _productNames
                    If kvp.Value.Contains(key) Then ItemsList.Items.Add(kvp.Key)
                Next
                ItemsList.EndUpdate()
                If ItemsList.Items.Count > 0 Then
                    ' Height is 20 px per item below ten items (3 matches give 60) and a fixed 145
                    ' for ten or more.
                    If ItemsList.Items.Count < 10 Then
                        ItemsList.Height = 20 * ItemsList.Items.Count
                    Else
                        ItemsList.Height = 145
                    End If
                    ItemsList.Visible = True
                    ' Marks the list as open, so moving focus from ItemBox into the list does not
                    ' hide it.
                    _keepSuggestions = True
                Else
                    ItemsList.Visible = False
                End If
            End If
        Else
            ' Blank or whitespace-only text hides and empties the list.
            HideSuggestions()
        End If
    End Sub

    Private Sub HideSuggestions()
        ItemsList.Visible = False
        ItemsList.Items.Clear()
    End Sub
    ''' <summary>
    ''' Tab jumps to UnitCombo and closes the list. Down or PageDown opens the list at its first
    ''' entry, and Up or PageUp opens it at its last. If the list is already visible the handler
    ''' only moves focus into it. Otherwise every product name is loaded first.
    ''' </summary>
    Private Sub SuggestionKeyDown(sender As Object, e As KeyEventArgs) Handles ItemBox.KeyDown
        If e.KeyCode = Keys.Tab Then
            UnitCombo.Focus()
            HideSuggestions()
            e.Handled = True
            Exit Sub
        End If
        If e.KeyCode = Keys.Down OrElse e.KeyCode = Keys.Next Then
            If ItemsList.Visible = True Then
                ItemsList.SelectedIndex = 0
                _keepSuggestions = True
                ItemsList.Focus()
                e.Handled = True
                Exit Sub
            End If
            ' The list is shown only if names exist, but the fill and the height code run either
            ' way; an empty list gets no selection or focus.
            If _productNames.Count > 0 Then
                ItemsList.Visible = True
            End If
            ItemsList.BeginUpdate()
            For Each kvp As KeyValuePair(Of String, String) In _productNames
                ItemsList.Items.Add(kvp.Key)
            Next
            ItemsList.EndUpdate()
            If ItemsList.Items.Count > 0 Then
                If ItemsList.Items.Count < 10 Then
                    ItemsList.Height = 20 * ItemsList.Items.Count
                Else
                    ItemsList.Height = 145
                End If
                ItemsList.SelectedIndex = 0
                _keepSuggestions = True
                ItemsList.Focus()
            End If
            e.Handled = True
        End If
        ' Mirror of the Down branch, selecting the last entry instead of the first.
        If e.KeyCode = Keys.Up OrElse e.KeyCode = Keys.Prior Then
            If ItemsList.Visible = True Then
                ItemsList.SelectedIndex = ItemsList.Items.Count - 1
                _keepSuggestions = True
                ItemsList.Focus()
                e.Handled = True
                Exit Sub
            End If
            If _productNames.Count > 0 Then
                ItemsList.Visible = True
            End If
            ItemsList.BeginUpdate()
            For Each kvp As KeyValuePair(Of String, String) In _productNames
                ItemsList.Items.Add(kvp.Key)
            Next
            ItemsList.EndUpdate()
            If ItemsList.Items.Count > 0 Then
                If ItemsList.Items.Count < 10 Then
                    ItemsList.Height = 20 * ItemsList.Items.Count
                Else
                    ItemsList.Height = 145
                End If
                ItemsList.SelectedIndex = ItemsList.Items.Count - 1
                _keepSuggestions = True
                ItemsList.Focus()
            End If
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Enter copies the selection into ItemBox, which raises TextChanged and refills the list.
    ''' HideSuggestions runs last, so that refill is cleared away. Escape closes the list without
    ''' changing ItemBox.
    ''' </summary>
    Private Sub SuggestionSelectKey(sender As Object, e As KeyEventArgs) Handles ItemsList.KeyDown
        If e.KeyCode = Keys.Enter Then
            ItemBox.Text = ItemsList.SelectedItem
            UnitCombo.Focus()
            CommitProductName()
            HideSuggestions()
            e.Handled = True
        ElseIf e.KeyCode = Keys.Escape Then
            HideSuggestions()
            e.Handled = True
        End If
    End Sub

    Private Sub SuggestionMouseClick(sender As Object, e As MouseEventArgs) Handles ItemsList.MouseClick
        ' A click on empty space or with nothing selected does nothing.
        If ItemsList.Items.Count > 0 And ItemsList.SelectedIndex > -1 Then
            ItemBox.Text = ItemsList.SelectedItem
            CommitProductName()
            UnitCombo.Focus()
            HideSuggestions()
        End If
    End Sub

    Private Sub SuggestionLostFocus(sender As Object, e As EventArgs) Handles ItemBox.Leave
        ' Skips one Leave after the list was opened, then clears the flag so a later Leave hides
        ' the list.
        If _keepSuggestions Then
            _keepSuggestions = False
            Exit Sub
        Else
            HideSuggestions()
        End If
    End Sub

    Private Sub ProductPreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles ItemsList.PreviewKeyDown
        ' Tab on the list commits the highlighted name. IsInputKey marks Tab as a key this control
        ' handles, while focus is moved to UnitCombo explicitly.
        If e.KeyData = Keys.Tab Then
            ItemBox.Text = ItemsList.SelectedItem
            CommitProductName()
            UnitCombo.Focus()
            HideSuggestions()
            e.IsInputKey = True
        End If
    End Sub

    Private Sub SearchPreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles ItemBox.PreviewKeyDown
        ' Tab from the search box commits whatever was typed, without picking from the list.
        If e.KeyData = Keys.Tab Then
            CommitProductName()
            UnitCombo.Focus()
            HideSuggestions()
            e.IsInputKey = True
        End If
    End Sub

    Private Sub CommitProductName()
        ' Trims the name, title-cases it and writes it back to ItemBox, then loads the product
        ' only when that exact name exists. Changing ItemBox here raises the search TextChanged
        ' handler.
        If _skipProductLookup = False AndAlso ItemBox.Text <> "" Then
            ItemBox.Text = AppUtilities.ToTitleCase(Trim(ItemBox.Text))
            If DatabaseChecks.ProductNameExists(Trim(ItemBox.Text)) Then LoadProductByName(Trim(ItemBox.Text))
        End If
    End Sub


#End Region

    Private Sub AddProductLinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles AddItemLink.LinkClicked
        ' DashboardForm's DocumentType and DocumentNumber pass data to and from the product entry
        ' dialog. They are set to "Product" and empty before it opens. After it closes, "Product
        ' Added" means DocumentNumber holds the new product's name.
        My.Forms.DashboardForm.DocumentType = "Product"
        My.Forms.DashboardForm.DocumentNumber = ""

        Dim fnaddproduct As New ProductEntryForm
        fnaddproduct.ShowDialog()
        fnaddproduct.Dispose()
        If My.Forms.DashboardForm.DocumentType = "Product Added" Then
            ItemBox.Text = My.Forms.DashboardForm.DocumentNumber
            My.Forms.DashboardForm.DocumentNumber = String.Empty
            My.Forms.DashboardForm.DocumentType = String.Empty
        End If

        ' For a known name the dictionary is cleared and reloaded, so the new product appears in
        ' suggestions without a duplicate-key failure, and the product is then loaded. An unknown
        ' or empty name clears the box and refocuses it.
        If DatabaseChecks.ProductNameExists(ItemBox.Text) Then
            Dim focusinfromaddproduct As String = ItemBox.Text
            _productNames.Clear()
            LoadProductNames()
            ItemBox.Text = focusinfromaddproduct
            LoadProductByName(ItemBox.Text)
        Else
            ItemBox.Text = ""
            ItemBox.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Same keystroke filter for the item tax field.
    ''' </summary>
    Private Sub ItemTaxKeyPress(sender As Object, e As KeyPressEventArgs) Handles ItemTaxCombo.KeyPress
        If (Not Char.IsNumber(e.KeyChar)) AndAlso (Not Char.IsControl(e.KeyChar)) AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Exit Sub
        End If
        If (ItemTaxCombo.Text.Contains(".")) And (e.KeyChar = ".") Then
            e.Handled = True
        End If
        If ItemTaxCombo.Text.Contains(".") Then
            If Char.IsNumber(e.KeyChar) Then
                If ItemTaxCombo.SelectionStart > ItemTaxCombo.Text.IndexOf(".") Then
                    If ItemTaxCombo.Text.Length - ItemTaxCombo.Text.IndexOf(".") = 3 Then
                        e.Handled = True
                    End If
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' The description label works as a placeholder over the box: it is hidden on focus or typing
    ''' and shown again on leaving an empty or whitespace-only box.
    ''' </summary>
    Private Sub HideHintLabel(ByVal sender As Object, ByVal e As System.EventArgs) Handles ProductDescriptionBox.GotFocus
        DescriptionLabel2.Visible = False
    End Sub
    Private Sub ShowHintIfEmpty(ByVal sender As Object, ByVal e As System.EventArgs) Handles ProductDescriptionBox.LostFocus
        If Trim(ProductDescriptionBox.Text).Length > 0 Then
            DescriptionLabel2.Visible = False
        Else
            DescriptionLabel2.Visible = True
        End If
    End Sub
    Private Sub HideHintAndFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DescriptionLabel2.Click
        DescriptionLabel2.Visible = False
        ProductDescriptionBox.Focus()
    End Sub
    Private Sub HideHintOnText(ByVal sender As Object, ByVal e As System.EventArgs) Handles ProductDescriptionBox.TextChanged
        If ProductDescriptionBox.Text.Length > 0 Then DescriptionLabel2.Visible = False
    End Sub
    ''' <summary>
    ''' The search handler is detached while the name is set, so filling ItemBox from code opens no
    ''' suggestion list. It is reattached before the product is loaded.
    ''' </summary>
    Public Sub SetProductName(ByVal ladded As String)
        ClearItemInputs()
        RemoveHandler ItemBox.TextChanged, AddressOf SearchTextChanged
        ItemBox.Text = ladded
        AddHandler ItemBox.TextChanged, AddressOf SearchTextChanged
        LoadProductByName(Trim(ItemBox.Text))
        UnitCombo.Focus()
    End Sub
    Private Sub OpenSupplierDialog(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LowStockLink.LinkClicked
        Dim lowStocksForm As New LowLevelStocksForm
        lowStocksForm.ShowDialog()
        lowStocksForm.Dispose()
    End Sub

    Private Sub OpenGstCalculator(ByVal sender As Object, ByVal e As System.EventArgs) Handles CalcButton.Click
        Dim gstCalculator As New GstCalculatorForm
        gstCalculator.ShowDialog(Me)
        gstCalculator.Dispose()
    End Sub
#Region "Purchase Item As first Focus"
    Private Sub ItemTaxCombo_DropDownClosed(sender As Object, e As EventArgs) Handles ItemTaxCombo.DropDownClosed
        _itemTaxListClosed = True
    End Sub
    Private Sub CessCombo_DropDownClosed(sender As Object, e As EventArgs) Handles CessCombo.DropDownClosed
        _cessListClosed = True
    End Sub
    ''' <summary>
    ''' On entering the price box, shows this product's purchase history with the vendor chosen in
    ''' VendorCombo.
    ''' </summary>
    Private Sub LookupSupplierItems(sender As Object, e As EventArgs) Handles PurchasePriceTextBox2.Enter
        If Trim(ItemBox.Text) <> "" Then
            ShowSupplierSuggestions("PURCHASEITEMSUPPLIER", BillingData.GetActiveSupplierIdByCompany(Trim(VendorCombo.Text)), BillingData.GetProductIdByName(Trim(ItemBox.Text)))
        End If
    End Sub
    Private Sub ShowSupplierSuggestions(typ As String, supplierid As String, itemid As String)
        ' Runs only when the dashboard's ShowPurchaseHistory setting is on and the product exists;
        ' otherwise the grid keeps its current visibility.
        If My.Forms.DashboardForm.ShowPurchaseHistory = True AndAlso DatabaseChecks.ProductNameExists(Trim(ItemBox.Text)) Then
            Dim dt As DataTable = BillingData.GetItemHistory(typ, itemid, supplierid)
            If dt.Rows.Count > 0 Then
                TransactionsGrid.RowTemplate.Height = 19
                TransactionsGrid.DataSource = dt
                ' 19 px per row plus 21 for the header, e.g. 3 rows give 78 px. The grid is placed
                ' 24 px below FirstSignLabel.
                TransactionsGrid.Height = (19 * dt.Rows.Count + 21)
                TransactionsGrid.Location = New System.Drawing.Point(FirstSignLabel.Location.X, FirstSignLabel.Location.Y + 24)
                TransactionsGrid.Visible = True
                TransactionsGrid.ClearSelection()
            Else
                TransactionsGrid.Visible = False
            End If
        End If
    End Sub
    Private Sub HideSupplierGrid(sender As Object, e As EventArgs) Handles PurchasePriceTextBox2.Leave
        TransactionsGrid.Visible = False
    End Sub
    ''' <summary>
    ''' Each Up or Down press flips between this supplier's history and every supplier's history.
    ''' _itemSupplierKey records which view is shown. Handled is set even when ItemBox is blank, so
    ''' the keys never reach the price box.
    ''' </summary>
    Private Sub SupplierKeyDown(sender As Object, e As KeyEventArgs) Handles PurchasePriceTextBox2.KeyDown
        If e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up Then
            If Trim(ItemBox.Text) <> "" Then
                If _itemSupplierKey = "PURCHASEITEM" Then
                    ShowSupplierSuggestions("PURCHASEITEMSUPPLIER", BillingData.GetActiveSupplierIdByCompany(Trim(VendorCombo.Text)), BillingData.GetProductIdByName(Trim(ItemBox.Text)))
                    _itemSupplierKey = "PURCHASEITEMSUPPLIER"
                Else
                    ShowSupplierSuggestions("PURCHASEITEM", String.Empty, BillingData.GetProductIdByName(Trim(ItemBox.Text)))
                    _itemSupplierKey = "PURCHASEITEM"
                End If
            End If
            e.Handled = True
        End If
    End Sub
    Private Sub UpdateItemLabel(ByVal sender As Object, ByVal e As System.EventArgs) Handles TaggingRadio.CheckedChanged
        ' The caption follows Defaults.SerialLabel; any unrecognised setting shows "Serial No.".
        If TaggingRadio.Checked = True Then
            Dim labelMode As String = Defaults.SerialLabel
            Select Case labelMode
                Case "Part No"
                    TaggingTextLabel2.Text = "Part No."
                Case "Barcode"
                    TaggingTextLabel2.Text = "Barcode"
                Case "Batch No"
                    TaggingTextLabel2.Text = "Batch No."
                Case Else
                    TaggingTextLabel2.Text = "Serial No."
            End Select
        End If
    End Sub
    Private Sub ItemCodeRadioChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CodeRadio.CheckedChanged
        If CodeRadio.Checked = True Then TaggingTextLabel2.Text = "Item Code"
    End Sub
#End Region

    ''' <summary>
    ''' Puts focus on TypeCombo once the form first appears.
    ''' </summary>
    Private Sub FocusTypeOnShown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        TypeCombo.Focus()
    End Sub
    Private Sub NextFieldPreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles StateCombo.PreviewKeyDown
        ' Tab from StateCombo jumps straight to CodeTextBox2. The KeyDown handler below marks the
        ' same Tab as handled.
        If e.KeyCode = Keys.Tab Then
            CodeTextBox2.Focus()
            e.IsInputKey = True
        End If
    End Sub
    Private Sub SuppressTabKey(sender As Object, e As KeyEventArgs) Handles StateCombo.KeyDown
        If e.KeyCode = Keys.Tab Then e.Handled = True
    End Sub
    Private Sub QuantityPreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs)
        If e.KeyCode = Keys.Tab Then
            ReferenceCheck.Focus()
            e.IsInputKey = True
        End If
    End Sub
    Private Sub SuppressTabKeyOnGrid(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.Tab Then e.Handled = True
    End Sub
    ''' <summary>
    ''' Swallows Home, End, Up and Down on whatever control raises it.
    ''' </summary>
    Private Sub BlockCursorKeys(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.End OrElse e.KeyCode = Keys.Home OrElse e.KeyCode = Keys.Down OrElse e.KeyCode = Keys.Up Then
            e.Handled = True
        End If
    End Sub
    Private Sub BlockCursorKeysOnGrid(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.End OrElse e.KeyCode = Keys.Home OrElse e.KeyCode = Keys.Down OrElse e.KeyCode = Keys.Up Then
            e.Handled = True
        End If
    End Sub
End Class
