' Handles item entry and bill adjustments on the proforma invoice form: key filters for the tax,
' cess, discount and MRP boxes, a type-ahead product list, an item history grid, a custom Tab
' order, switching an item between units, and bulk discounts. Product names are cached once in
' diccurrencytext, keyed by the name and holding its lowercased form. Typing in ItemTextBox
' filters that cache into ItemsListBox. Enter, Tab or a click copies the choice back and runs
' CommitProductName, which loads the product when the database knows the name. The
' _listFocusPending flag lets focus pass from the text box into the list without the Leave handler
' hiding it. Both the percent/amount boxes and ApplyDiscount feed their changes into
' ApplyGstColumns.
Imports System.Data.SqlServerCe

Partial Public Class ProformaInvoiceForm
    Inherits System.Windows.Forms.Form

    Private _netAmount As Decimal
    ''' <summary>
    ''' When True, CommitProductName neither rewrites the typed name nor looks it up.
    ''' </summary>
    Private _suppressProductLookup As Boolean
    ''' <summary>
    ''' Cleared on every edit of ItemTextBox. While False, Tab in that box commits the typed name.
    ''' </summary>
    Private _productCommitted As Boolean
    Private _productValidated As Boolean
    ''' <summary>
    ''' Set just before focus moves from ItemTextBox into ItemsListBox, so the Leave that follows
    ''' keeps the list open. ProductSearchLeave clears it after one use.
    ''' </summary>
    Private _listFocusPending As Boolean
    ''' <summary>
    ''' Set to True by LoadProductNames when the lookup table has rows. FilterProductList only
    ''' searches when it is set.
    ''' </summary>
    Private _hasProducts As Boolean
    Private _discountEdited As Boolean
    Private _priceEdited As Boolean
    ''' <summary>
    ''' Marks that _originalSalePrice and _originalMrp hold the first-unit values captured before
    ''' the unit was switched.
    ''' </summary>
    Private _originalValuesSaved As Boolean
    Private _originalSalePrice As Decimal
    Private _originalMrp As String
    Private _originalBarcode As String

#Region "TextBox And Combo Box"

    ''' <summary>
    ''' Allows digits, control keys and a single dot, with at most two digits after the dot. For
    ''' example, with "12.50" in the box, 5 − IndexOf(".") 2 = 3, so a further digit typed after the
    ''' dot is refused. With "12.5" the difference is 2, so one more digit is accepted. Digits typed
    ''' before the dot are never limited.
    ''' </summary>
    Private Sub FilterPercentKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CessComboBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
        Else
            If CessComboBox.Text.Contains(".") And e.KeyChar = "." Then e.Handled = True
            If CessComboBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso CessComboBox.SelectionStart > CessComboBox.Text.IndexOf(".") Then
                If ((CessComboBox.Text.Length - CessComboBox.Text.IndexOf(".")) = 3) Then e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Typing a percentage clears the amount box so that only one bulk discount is active. The
    ''' Focused check here, and the matching one in ClearDiscountOnFocus, stops each box from wiping
    ''' the other when the clearing is done in code. Nothing is clamped or applied while
    ''' _totalAmount is 0.
    ''' </summary>
    Private Sub ValidateDiscountValue(ByVal sender As Object, ByVal e As EventArgs) Handles DiscountAllTextBox.TextChanged
        If DiscountAllTextBox.Focused Then DiscountAllAmountTextBox.Text = ""
        If _totalAmount > 0 Then
            ' Rewriting Text fires this handler again. That second pass sees 100, which is not
            ' above the limit, so the recursion stops. ApplyGstColumns can therefore run twice for
            ' one keystroke.
            If Val(DiscountAllTextBox.Text) > 100 Then
                DiscountAllTextBox.Text = "100"
                DiscountAllTextBox.Select(DiscountAllTextBox.Text.Length, 0)
            End If
            ' Val reads ".5" as 0.5, but the box is shown as "0.5".
            If Trim(DiscountAllTextBox.Text).StartsWith(".") Then DiscountAllTextBox.Text = "0" & Trim(DiscountAllTextBox.Text)
            ApplyGstColumns()
        End If
    End Sub

    ''' <summary>
    ''' Same two-decimal key filter as FilterPercentKeyPress, applied to the percent discount box.
    ''' </summary>
    Private Sub FilterDiscountKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DiscountAllTextBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
        Else
            If DiscountAllTextBox.Text.Contains(".") And e.KeyChar = "." Then e.Handled = True
            If DiscountAllTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso DiscountAllTextBox.SelectionStart > DiscountAllTextBox.Text.IndexOf(".") Then
                If ((DiscountAllTextBox.Text.Length - DiscountAllTextBox.Text.IndexOf(".")) = 3) Then e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Unchecking clears both discount boxes. Those TextChanged handlers then call ApplyGstColumns
    ''' when _totalAmount is above 0, so the bulk discount is removed from the bill.
    ''' </summary>
    Private Sub ToggleDiscountControls(ByVal sender As Object, ByVal e As EventArgs) Handles ApplyDiscountCheckBox.CheckedChanged
        If ApplyDiscountCheckBox.Checked Then
            DiscountAllTextBox.Visible = True
            DiscountPercentSignLabel.Visible = True
            DiscountOrLabel.Visible = True
            DiscountAllAmountTextBox.Visible = True
            DiscountAllSignLabel.Visible = True
            DiscountPercentLabel2.Visible = True
            DiscountAmountLabel.Visible = True
            DiscountAllTextBox.Focus()
        Else
            DiscountAllTextBox.Visible = False
            DiscountPercentSignLabel.Visible = False
            DiscountAllTextBox.Text = ""
            DiscountOrLabel.Visible = False
            DiscountAllAmountTextBox.Visible = False
            DiscountAllSignLabel.Visible = False
            DiscountAllAmountTextBox.Text = ""
            DiscountPercentLabel2.Visible = False
            DiscountAmountLabel.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Val gives 0 for a blank or non-numeric shipping amount and reads only the leading number, so
    ''' "12x" gives 12. The totals are recalculated only while shipping is ticked.
    ''' </summary>
    Private Sub OnShippingTaxChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ShippingTaxComboBox.SelectedIndexChanged
        _shippingAmount = Val(ShippingAmountTextBox.Text)
        If ShippingCheckBox.Checked Then ApplyGstColumns()
    End Sub

    ''' <summary>
    ''' Typed shipping tax rates above 100 are clamped to 100, with the caret put back at the end.
    ''' </summary>
    Private Sub OnShippingTaxTextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ShippingTaxComboBox.TextChanged
        _shippingAmount = Val(ShippingAmountTextBox.Text)
        If Val(ShippingTaxComboBox.Text) > 100 Then
            ShippingTaxComboBox.Text = "100"
            ShippingTaxComboBox.Select(ShippingTaxComboBox.Text.Length, 0)
        End If
        If ShippingCheckBox.Checked Then ApplyGstColumns()
    End Sub

    Private Sub FilterShippingTaxKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ShippingTaxComboBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
        Else
            If ShippingTaxComboBox.Text.Contains(".") And e.KeyChar = "." Then e.Handled = True
            If ShippingTaxComboBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso ShippingTaxComboBox.SelectionStart > ShippingTaxComboBox.Text.IndexOf(".") Then
                If ((ShippingTaxComboBox.Text.Length - ShippingTaxComboBox.Text.IndexOf(".")) = 3) Then e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clamps a cess value above 100 to 100 when it comes from the list. Typed text is handled by
    ''' ClampValueTo999 instead.
    ''' </summary>
    Private Sub ClampPercentValue(ByVal sender As Object, ByVal e As EventArgs) Handles CessComboBox.SelectedIndexChanged
        If Val(CessComboBox.Text) > 100 Then
            CessComboBox.Text = "100"
            CessComboBox.Select(CessComboBox.Text.Length, 0)
        End If
    End Sub

    Private Sub MoveFocusToSearch(ByVal sender As Object, ByVal e As EventArgs) Handles BarcodeLabel.Click
        CodeTextBox.Focus()
    End Sub

#End Region

#Region "Add Product Autocomplete"

    ''' <summary>
    ''' Callers must clear diccurrencytext first, as OpenNewProductDialog does, because every row is
    ''' added again. Each key is the name as stored and each value is its lowercase form, so that
    ''' FilterProductList can match without regard to case.
    ''' </summary>
    Private Sub LoadProductNames()
        dtcurrencyradiotext = BillingData.LoadLookupTable("activeitem")
        If dtcurrencyradiotext.Rows.Count > 0 Then _hasProducts = True
        For Each row As DataRow In dtcurrencyradiotext.Rows
            diccurrencytext.Add(row.Item("ProductName").ToString, row.Item("ProductName").ToString.ToLower)
        Next
    End Sub

    ''' <summary>
    ''' Matches anywhere in the name, not just at its start: "ice" finds "Rice Bag". Results are
    ''' listed with their original casing.
    ''' </summary>
    Private Sub FilterProductList(ByVal sender As Object, ByVal e As EventArgs) Handles ItemTextBox.TextChanged
        _productCommitted = False
        _productValidated = False
        If Trim(ItemTextBox.Text).Count > 0 Then
            ItemsListBox.Items.Clear()
            If _hasProducts Then
                Dim searchText = Trim(ItemTextBox.Text).ToLower
                ItemsListBox.BeginUpdate()
                For Each entry In diccurrencytext
                    If entry.Value.Contains(searchText) Then
                        ItemsListBox.Items.Add(entry.Key)
                    End If
                Next
                ItemsListBox.EndUpdate()
                If ItemsListBox.Items.Count > 0 Then
                    ' Sizes the list at 20 px per entry, so 3 matches give 60 px. Ten or more
                    ' entries are fixed at 145 px and scroll.
                    If ItemsListBox.Items.Count < 10 Then
                        ItemsListBox.Height = 20 * ItemsListBox.Items.Count
                    Else
                        ItemsListBox.Height = 145
                    End If
                    ItemsListBox.Visible = True
                    ' The user is about to arrow into the list, so the next Leave of ItemTextBox
                    ' must not hide it.
                    _listFocusPending = True
                Else
                    ItemsListBox.Visible = False
                End If
            End If
        Else
            HideProductList()
        End If
    End Sub

    Private Sub HideProductList()
        ItemsListBox.Visible = False
        ItemsListBox.Items.Clear()
    End Sub

    ''' <summary>
    ''' Down or PageDown opens the list at its first entry, and Up or PageUp opens it at its last.
    ''' If no list is showing, every cached name is listed, whatever has been typed.
    ''' </summary>
    Private Sub ProductSearchKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles ItemTextBox.KeyDown
        If e.KeyCode = Keys.Tab Then
            UomComboBox.Focus()
            HideProductList()
            e.Handled = True
        ElseIf e.KeyCode = Keys.Next OrElse e.KeyCode = Keys.Down Then
            If ItemsListBox.Visible Then
                ItemsListBox.SelectedIndex = 0
                ' The flag is raised before Focus() because the focus change fires
                ' ItemTextBox.Leave right away.
                _listFocusPending = True
                ItemsListBox.Focus()
                e.Handled = True
            Else
                ' With an empty cache the list stays hidden and focus stays put, but the key is
                ' still swallowed.
                If diccurrencytext.Count > 0 Then ItemsListBox.Visible = True
                ItemsListBox.BeginUpdate()
                For Each entry In diccurrencytext
                    ItemsListBox.Items.Add(entry.Key)
                Next
                ItemsListBox.EndUpdate()
                If ItemsListBox.Items.Count > 0 Then
                    If ItemsListBox.Items.Count < 10 Then
                        ItemsListBox.Height = 20 * ItemsListBox.Items.Count
                    Else
                        ItemsListBox.Height = 145
                    End If
                    ItemsListBox.SelectedIndex = 0
                    _listFocusPending = True
                    ItemsListBox.Focus()
                End If
                e.Handled = True
            End If
        ElseIf e.KeyCode = Keys.Prior OrElse e.KeyCode = Keys.Up Then
            If ItemsListBox.Visible Then
                ItemsListBox.SelectedIndex = ItemsListBox.Items.Count - 1
                _listFocusPending = True
                ItemsListBox.Focus()
                e.Handled = True
            Else
                If diccurrencytext.Count > 0 Then ItemsListBox.Visible = True
                ItemsListBox.BeginUpdate()
                For Each entry In diccurrencytext
                    ItemsListBox.Items.Add(entry.Key)
                Next
                ItemsListBox.EndUpdate()
                If ItemsListBox.Items.Count > 0 Then
                    If ItemsListBox.Items.Count < 10 Then
                        ItemsListBox.Height = 20 * ItemsListBox.Items.Count
                    Else
                        ItemsListBox.Height = 145
                    End If
                    ItemsListBox.SelectedIndex = ItemsListBox.Items.Count - 1
                    _listFocusPending = True
                    ItemsListBox.Focus()
                End If
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Setting ItemTextBox.Text re-runs FilterProductList, and CommitProductName may rewrite the
    ''' text again. The list is therefore hidden last, after those handlers have refilled it.
    ''' </summary>
    Private Sub ProductSearchCommitKey(ByVal sender As Object, ByVal e As KeyEventArgs) Handles ItemsListBox.KeyDown
        If e.KeyCode = Keys.Return Then
            ItemTextBox.Text = ItemsListBox.SelectedItem
            UomComboBox.Focus()
            CommitProductName()
            HideProductList()
            e.Handled = True
        ElseIf e.KeyCode = Keys.Escape Then
            HideProductList()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Ignores clicks on an empty list or clicks that leave no row selected.
    ''' </summary>
    Private Sub SelectProductFromList(ByVal sender As Object, ByVal e As MouseEventArgs) Handles ItemsListBox.MouseClick
        If ItemsListBox.Items.Count > 0 And ItemsListBox.SelectedIndex > -1 Then
            ItemTextBox.Text = ItemsListBox.SelectedItem
            CommitProductName()
            UomComboBox.Focus()
            HideProductList()
        End If
    End Sub

    ''' <summary>
    ''' Consumes a pending focus hand-off into the list. Any other loss of focus closes the list.
    ''' </summary>
    Private Sub ProductSearchLeave(ByVal sender As Object, ByVal e As EventArgs) Handles ItemTextBox.Leave
        If _listFocusPending Then
            _listFocusPending = False
            Exit Sub
        End If
        HideProductList()
    End Sub

    ''' <summary>
    ''' Tab on the list commits the highlighted name, as Enter does. IsInputKey keeps Tab from being
    ''' treated as normal focus navigation, since focus is moved to UomComboBox here instead.
    ''' </summary>
    Private Sub ProductListPreviewKeyDown(ByVal sender As Object, ByVal e As PreviewKeyDownEventArgs) Handles ItemsListBox.PreviewKeyDown
        If e.KeyData = Keys.Tab Then
            ItemTextBox.Text = ItemsListBox.SelectedItem
            CommitProductName()
            UomComboBox.Focus()
            HideProductList()
            e.IsInputKey = True
        End If
    End Sub

    ''' <summary>
    ''' Commits a typed name on Tab only if no edit has happened since the flag was last set.
    ''' ProductSearchKeyDown then also receives the Tab as an input key.
    ''' </summary>
    Private Sub ProductSearchPreviewKeyDown(ByVal sender As Object, ByVal e As PreviewKeyDownEventArgs) Handles ItemTextBox.PreviewKeyDown
        If Not _productCommitted AndAlso e.KeyData = Keys.Tab Then
            CommitProductName()
            UomComboBox.Focus()
            HideProductList()
            e.IsInputKey = True
        End If
    End Sub

    ''' <summary>
    ''' The trimmed text is passed through AppUtilities.ToTitleCase and written back. The product is
    ''' loaded only if DatabaseChecks finds that exact name. Rewriting the text fires
    ''' FilterProductList, which is why callers hide the list afterwards.
    ''' </summary>
    Private Sub CommitProductName()
        If Not _suppressProductLookup AndAlso ItemTextBox.Text <> "" Then
            ItemTextBox.Text = AppUtilities.ToTitleCase(Trim(ItemTextBox.Text))
            If DatabaseChecks.ProductNameExists(Trim(ItemTextBox.Text)) Then LoadProductByName(Trim(ItemTextBox.Text))
        End If
    End Sub

    Private Sub OnAddProductClick(ByVal sender As Object, ByVal e As EventArgs) Handles AddItemButton.Click
        OpenNewProductDialog()
    End Sub

    Private Sub OpenNewProductDialog()
        ' DashboardForm carries the handshake with ProductEntryForm. "Product" goes in, and
        ' "Product Added" comes back with the new name in DocumentNumber. Both are cleared once
        ' read.
        My.Forms.DashboardForm.DocumentType = "Product"
        My.Forms.DashboardForm.DocumentNumber = ""
        Dim productForm As New ProductEntryForm
        productForm.ShowDialog()
        If My.Forms.DashboardForm.DocumentType = "Product Added" Then
            ItemTextBox.Text = My.Forms.DashboardForm.DocumentNumber
            My.Forms.DashboardForm.DocumentNumber = String.Empty
            My.Forms.DashboardForm.DocumentType = String.Empty
        End If
        ' Runs even when the dialog added nothing: a name already typed in the box that exists is
        ' reloaded as well. The cache is cleared and rebuilt so that a newly added product shows
        ' up in type-ahead. Unknown names are wiped and focus returns for a new entry.
        If DatabaseChecks.ProductNameExists(ItemTextBox.Text) Then
            Dim tmpstr = ItemTextBox.Text
            diccurrencytext.Clear()
            LoadProductNames()
            ItemTextBox.Text = tmpstr
            LoadProductByName(ItemTextBox.Text)
        Else
            ItemTextBox.Text = ""
            ItemTextBox.Focus()
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Same two-decimal key filter, applied to ItemTaxComboBox.
    ''' </summary>
    Private Sub FilterCostKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ItemTaxComboBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
        Else
            If ItemTaxComboBox.Text.Contains(".") And e.KeyChar = "." Then e.Handled = True
            If ItemTaxComboBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso ItemTaxComboBox.SelectionStart > ItemTaxComboBox.Text.IndexOf(".") Then
                If ((ItemTaxComboBox.Text.Length - ItemTaxComboBox.Text.IndexOf(".")) = 3) Then e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Typed cess values above 999 are reset to "0". Values from 101 to 999 typed here are left as
    ''' they are, because only SelectedIndexChanged clamps to 100.
    ''' </summary>
    Private Sub ClampValueTo999(ByVal sender As Object, ByVal e As EventArgs) Handles CessComboBox.TextChanged
        If Val(CessComboBox.Text) > 999 Then
            CessComboBox.Text = "0"
            CessComboBox.Select(CessComboBox.Text.Length, 0)
        End If
    End Sub

    Private Sub CalcButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CalcButton.Click
        Dim calculatorForm As New GstCalculatorForm
        ' Opens the calculator as a modal dialog owned by this form.
        calculatorForm.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Closing the ItemTaxComboBox drop-down raises _discountEdited.
    ''' </summary>
    Private Sub MarkDiscountEdited(ByVal sender As Object, ByVal e As EventArgs) Handles ItemTaxComboBox.DropDownClosed
        _discountEdited = True
    End Sub

    ''' <summary>
    ''' Closing the CessComboBox drop-down raises _priceEdited.
    ''' </summary>
    Private Sub MarkPriceEdited(ByVal sender As Object, ByVal e As EventArgs) Handles CessComboBox.DropDownClosed
        _priceEdited = True
    End Sub

#Region "Sale Item Client"

    ''' <summary>
    ''' Entering the sale price box shows this client's past sales of the item. Nothing happens
    ''' while the item name is blank.
    ''' </summary>
    Private Sub LoadClientItemHistory(ByVal sender As Object, ByVal e As EventArgs) Handles SalePriceTextBox.Enter
        If Trim(ItemTextBox.Text) <> "" Then
            LoadSuggestionGrid("SALEITEMCLIENT", CType(GetClientId(Trim(ClientComboBox.Text), Trim(MobileTextBox.Text)), String), BillingData.GetProductIdByName(Trim(ItemTextBox.Text)))
        End If
    End Sub

    Private Sub HideItemGrid(ByVal sender As Object, ByVal e As EventArgs) Handles SalePriceTextBox.Leave
        TransactionsGrid.Visible = False
    End Sub

    ''' <summary>
    ''' Works only when DashboardForm.ShowItemHistory is on and the product name exists. Otherwise
    ''' the grid's visibility is left unchanged. The source string decides, through
    ''' BillingData.GetItemHistory, whether the history is limited to clientId.
    ''' </summary>
    Private Sub LoadSuggestionGrid(ByVal source As String, ByVal clientId As String, ByVal productId As String)
        If My.Forms.DashboardForm.ShowItemHistory AndAlso DatabaseChecks.ProductNameExists(Trim(ItemTextBox.Text)) Then
            Dim datatblClient As DataTable = BillingData.GetItemHistory(source, productId, clientId)
            If datatblClient.Rows.Count > 0 Then
                TransactionsGrid.RowTemplate.Height = 19
                TransactionsGrid.DataSource = datatblClient
                ' Rows are 19 px with 21 px for the header, so 4 rows give 97 px. The grid is
                ' placed 24 px below SignatureLabelOne.
                TransactionsGrid.Height = (19 * datatblClient.Rows.Count) + 21
                TransactionsGrid.Location = New Point(SignatureLabelOne.Location.X, SignatureLabelOne.Location.Y + 24)
                TransactionsGrid.Visible = True
                ' Clears the selection so that no row looks chosen when the grid appears.
                TransactionsGrid.ClearSelection()
            Else
                TransactionsGrid.Visible = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each Up or Down press toggles between the client's history ("SALEITEMCLIENT") and the item's
    ''' history for all clients ("SALEITEM"). _lastSearchSource remembers which one is shown. Arrow
    ''' keys are always swallowed here, even when no item is named.
    ''' </summary>
    Private Sub ProductNavigationKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles SalePriceTextBox.KeyDown
        If e.KeyCode = Keys.Down OrElse e.KeyCode = Keys.Up Then
            If Trim(ItemTextBox.Text) <> "" Then
                If _lastSearchSource = "SALEITEM" Then
                    LoadSuggestionGrid("SALEITEMCLIENT", CType(GetClientId(Trim(ClientComboBox.Text), Trim(MobileTextBox.Text)), String), BillingData.GetProductIdByName(Trim(ItemTextBox.Text)))
                    _lastSearchSource = "SALEITEMCLIENT"
                Else
                    LoadSuggestionGrid("SALEITEM", String.Empty, BillingData.GetProductIdByName(Trim(ItemTextBox.Text)))
                    _lastSearchSource = "SALEITEM"
                End If
            End If
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Together with the PreviewKeyDown below, Tab from the GSTIN box goes to CodeTextBox.
    ''' IsInputKey turns Tab into a KeyDown, and Handled here stops any further handling.
    ''' </summary>
    Private Sub SuppressTabOnGstin(ByVal sender As Object, ByVal e As KeyEventArgs) Handles ClientGstinTextBox.KeyDown
        If e.KeyCode = Keys.Tab Then e.Handled = True
    End Sub

    Private Sub PreviewTabToCodeField(ByVal sender As Object, ByVal e As PreviewKeyDownEventArgs) Handles ClientGstinTextBox.PreviewKeyDown
        If e.KeyCode = Keys.Tab Then
            CodeTextBox.Focus()
            e.IsInputKey = True
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Entry starts at the document date once the form is first shown.
    ''' </summary>
    Private Sub FocusDateOnShown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        DocumentDatePicker.Focus()
    End Sub

    ''' <summary>
    ''' Same PreviewKeyDown/KeyDown pairing as the GSTIN box: Tab from AddButton goes to
    ''' ApplyDiscountCheckBox.
    ''' </summary>
    Private Sub PreviewTabToDiscountCheck(ByVal sender As Object, ByVal e As PreviewKeyDownEventArgs) Handles AddButton.PreviewKeyDown
        If e.KeyCode = Keys.Tab Then
            ApplyDiscountCheckBox.Focus()
            e.IsInputKey = True
        End If
    End Sub

    Private Sub SuppressTabOnAddButton(ByVal sender As Object, ByVal e As KeyEventArgs) Handles AddButton.KeyDown
        If e.KeyCode = Keys.Tab Then e.Handled = True
    End Sub

    ''' <summary>
    ''' Tab from the remarks box goes straight to PrintButton.
    ''' </summary>
    Private Sub PreviewTabToPrintButton(ByVal sender As Object, ByVal e As PreviewKeyDownEventArgs) Handles RemarksTextBox.PreviewKeyDown
        If e.KeyCode = Keys.Tab Then
            PrintButton.Focus()
            e.IsInputKey = True
        End If
    End Sub

    Private Sub SuppressTabOnRemarks(ByVal sender As Object, ByVal e As KeyEventArgs) Handles RemarksTextBox.KeyDown
        If e.KeyCode = Keys.Tab Then e.Handled = True
    End Sub

#Region "Sale Bar Code Item Textbox"

    ''' <summary>
    ''' Tab from SaveButton goes back to the document date, closing the loop of the custom tab
    ''' order.
    ''' </summary>
    Private Sub PreviewTabToDateField(ByVal sender As Object, ByVal e As PreviewKeyDownEventArgs) Handles SaveButton.PreviewKeyDown
        If e.KeyCode = Keys.Tab Then
            DocumentDatePicker.Focus()
            e.IsInputKey = True
        End If
    End Sub

    Private Sub SuppressTabOnSaveButton(ByVal sender As Object, ByVal e As KeyEventArgs) Handles SaveButton.KeyDown
        If e.KeyCode = Keys.Tab Then e.Handled = True
    End Sub

#End Region

#Region "Extra Tab Order For Sale Soft Retail"

    ''' <summary>
    ''' The jump to CodeTextBox applies only when TypeComboBox is at index 0. Other types keep the
    ''' normal tab order.
    ''' </summary>
    Private Sub PreviewTabFromFirstRow(ByVal sender As Object, ByVal e As PreviewKeyDownEventArgs) Handles ReferenceTextBox.PreviewKeyDown
        If TypeComboBox.SelectedIndex = 0 AndAlso e.KeyCode = Keys.Tab Then
            CodeTextBox.Focus()
            e.IsInputKey = True
        End If
    End Sub

    Private Sub SuppressTabFromFirstRow(ByVal sender As Object, ByVal e As KeyEventArgs) Handles ReferenceTextBox.KeyDown
        If TypeComboBox.SelectedIndex = 0 AndAlso e.KeyCode = Keys.Tab Then e.Handled = True
    End Sub

    ''' <summary>
    ''' Swallows Home, End, Up and Down so that these keys cannot step the document date.
    ''' </summary>
    Private Sub SuppressDateNavigationKeys(ByVal sender As Object, ByVal e As KeyEventArgs) Handles DocumentDatePicker.KeyDown
        If (e.KeyCode = Keys.Home OrElse e.KeyCode = Keys.End _
            OrElse e.KeyCode = Keys.Down OrElse e.KeyCode = Keys.Up) Then e.Handled = True
    End Sub

    ''' <summary>
    ''' Same key suppression for the valid-till date.
    ''' </summary>
    Private Sub SuppressArrowKeys(ByVal sender As Object, ByVal e As KeyEventArgs) Handles ValidTillPicker.KeyDown
        If (e.KeyCode = Keys.Home OrElse e.KeyCode = Keys.End _
            OrElse e.KeyCode = Keys.Down OrElse e.KeyCode = Keys.Up) Then e.Handled = True
    End Sub

#End Region

    ''' <summary>
    ''' Mirror of ValidateDiscountValue: typing an amount clears the percent box. Unlike the percent
    ''' box, the amount is not clamped here.
    ''' </summary>
    Private Sub ClearDiscountOnFocus(ByVal sender As Object, ByVal e As EventArgs) Handles DiscountAllAmountTextBox.TextChanged
        If DiscountAllAmountTextBox.Focused Then DiscountAllTextBox.Text = ""
        If _totalAmount > 0 Then ApplyGstColumns()
    End Sub

#Region "Barcode Print"

    ''' <summary>
    ''' Does something only when Defaults.ShowLogo is set. Index 1 switches the item to its second
    ''' unit, and index 0 restores the values saved before the switch. Index 0 with nothing saved
    ''' does nothing.
    ''' </summary>
    Private Sub ProcessQuantityChange(ByVal sender As Object, ByVal e As EventArgs) Handles UomComboBox.SelectedIndexChanged
        If Defaults.ShowLogo Then
            Select Case UomComboBox.SelectedIndex
                Case 0
                    If _originalValuesSaved Then
                        SalePriceTextBox.Text = _originalSalePrice
                        MrpTextBox.Text = _originalMrp
                        ' The connection must be closed on entry, because the calls are bracketed
                        ' by Open and Close.
                        sqlcon.Open()
                        ShowStockInfo(BillingData.GetProductIdByName(Trim(ItemTextBox.Text)), "PRODUCT MASTER", String.Empty, MrpTextBox.Text, _originalBarcode, Trim(UomComboBox.Text), Val("1"))
                        sqlcon.Close()
                    End If
                Case 1
                    ' The originals are captured only on the first switch, so they are not
                    ' overwritten by already-converted second-unit prices.
                    If _originalValuesSaved = False Then
                        _originalSalePrice = Val(Trim(SalePriceTextBox.Text))
                        _originalMrp = Trim(MrpTextBox.Text)
                        _originalValuesSaved = True
                    End If
                    ' labelInfo is read as [0] sale price, [1] MRP, [2] barcode and [3] the count
                    ' passed to ShowStockInfo.
                    Dim labelInfo = AppUtilities.CalculateSecondUnitPrice(_ratetaxinclusive, Trim(ItemTextBox.Text), 1, Trim(SalePriceTextBox.Text))
                    SalePriceTextBox.Text = labelInfo(0)
                    MrpTextBox.Text = labelInfo(1)
                    If MrpTextBox.Text <> String.Empty Then
                        ' Drops the decimals from whole-number MRPs: "250.00" becomes "250", while
                        ' "249.50" is unchanged.
                        If Val(MrpTextBox.Text) = CInt(Val(MrpTextBox.Text)) Then MrpTextBox.Text = CInt(Val(MrpTextBox.Text))
                    End If
                    Dim col As String = labelInfo(3)
                    ' A blank or non-positive count falls back to 1.
                    If col = String.Empty OrElse Val(col) <= 0 Then col = "1"
                    Dim PriorBarCode As String = labelInfo(2)
                    sqlcon.Open()
                    ShowStockInfo(BillingData.GetProductIdByName(Trim(ItemTextBox.Text)), "PRODUCT MASTER", String.Empty, MrpTextBox.Text, PriorBarCode, Trim(UomComboBox.Text), Val(col))
                    sqlcon.Close()
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Same two-decimal key filter, applied to the MRP box.
    ''' </summary>
    Private Sub FilterMrpKeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles MrpTextBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
        Else
            If MrpTextBox.Text.Contains(".") And e.KeyChar = "." Then e.Handled = True
            If MrpTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso MrpTextBox.SelectionStart > MrpTextBox.Text.IndexOf(".") Then
                If ((MrpTextBox.Text.Length - MrpTextBox.Text.IndexOf(".")) = 3) Then e.Handled = True
            End If
        End If
    End Sub

#End Region

    ''' <summary>
    ''' A right-button press shows RightContextMenu near the pointer. MousePosition is in screen
    ''' coordinates, so the form's location and fixed offsets are subtracted to get a point relative
    ''' to the form.
    ''' </summary>
    Private Sub ShowItemContextMenu(ByVal sender As Object, ByVal e As MouseEventArgs) Handles ItemsGrid.MouseDown
        Dim mouseButton = e.Button
        If mouseButton = Windows.Forms.MouseButtons.Right AndAlso dtCloneTable.Rows.Count >= 0 Then
            Dim screenX = MousePosition.X - Me.Location.X - 5
            Dim screenY = MousePosition.Y - Me.Location.Y - 23
            Dim p As New Point(screenX, screenY)
            RightContextMenu.Show(Me, p)
        End If
    End Sub

    ''' <summary>
    ''' Acts only with items on the bill. The dialog receives the bill total, and a Percent or
    ''' Amount result carrying a value is applied.
    ''' </summary>
    Private Sub OpenDiscountDialog(ByVal sender As Object, ByVal e As EventArgs) Handles ItemwiseDiscountMenuItem.Click
        If dtCloneTable.Rows.Count > 0 Then
            Dim discountDialog As New DiscountDialog
            discountDialog.mamt = _billAmount
            Dim result As DialogResult = discountDialog.ShowDialog(Me)
            If result = Windows.Forms.DialogResult.OK Then
                Dim selectedValue As String = discountDialog._selectedValue
                If selectedValue <> String.Empty And discountDialog._selectedType = "Percent" Then ApplyDiscount("PERCENT", selectedValue)
                If selectedValue <> String.Empty And discountDialog._selectedType = "Amount" Then ApplyDiscount("AMOUNT", selectedValue)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rewrites DiscountPercent and TotalPrice on every row of dtCloneTable. Rows are addressed by
    ''' cnt in step with the For Each. Rows with zero or negative quantity get a total of 0 but
    ''' still receive the percentage.
    ''' </summary>
    Private Sub ApplyDiscount(ByVal discountType As String, ByVal discountValue As String)
        If discountType = "PERCENT" Then
            ' Percent path: each row's total is qty × price less the percentage. For example, qty
            ' 2 at 150 with 10% gives 300 − 30 = 270.
            If _totalAmount > 0 Then
                Dim percentValue = Trim(discountValue)
                ' ".5" is stored as "0.5" in DiscountPercent.
                If percentValue.StartsWith(".") Then
                    percentValue = "0" & Trim(discountValue)
                End If
                Dim cnt As Integer = 0
                Dim QTY As String
                Dim S_Price As String
                Dim total As String
                For Each row As DataRow In dtCloneTable.Rows
                    QTY = Val(row("UIQty").ToString)
                    S_Price = Val(row("SalePrice").ToString)
                    Dim d_TotalPrice As Decimal
                    d_TotalPrice = 0
                    If Val(QTY) <= 0 Then
                        total = AppUtilities.FormatAmount(d_TotalPrice)
                    Else
                        d_TotalPrice = CDec(Val(QTY) * Val(S_Price))
                        Dim d_DiscoutmPercentAmount As Decimal
                        d_DiscoutmPercentAmount = 0
                        If Val(percentValue) > 0 Then
                            d_DiscoutmPercentAmount = CDec(d_TotalPrice * Val(percentValue) / 100)
                        End If
                        d_TotalPrice = d_TotalPrice - d_DiscoutmPercentAmount
                        total = AppUtilities.FormatAmount(Decimal.Round(d_TotalPrice, 2))
                    End If
                    dtCloneTable.Rows(cnt)("DiscountPercent") = percentValue
                    dtCloneTable.Rows(cnt)("TotalPrice") = total
                    cnt = cnt + 1
                Next
                cnt = 0
                ItemsGrid.Refresh()
                ApplyGstColumns()
            End If
        End If
        ' Amount path: the amount is turned into one percentage of _totalAmount and spread across
        ' every row. discountValue must parse as a number, because CDbl is used.
        If discountType = "AMOUNT" AndAlso _totalAmount <> 0 Then
            Dim cnt As Integer = 0
            Dim QTY As String = String.Empty
            Dim S_Price As String = String.Empty
            Dim total As String = String.Empty
            ' First pass: every row is reset to no discount at full qty × price, and
            ' ApplyGstColumns runs, all before _totalAmount is read for the ratio.
            For Each row As DataRow In dtCloneTable.Rows
                QTY = Val(row("UIQty").ToString)
                S_Price = Val(row("SalePrice").ToString)
                Dim d_TotalPrice As Decimal
                d_TotalPrice = 0
                If Val(QTY) <= 0 Then
                    total = AppUtilities.FormatAmount(d_TotalPrice)
                Else
                    d_TotalPrice = CDec(Val(QTY) * Val(S_Price))
                    Dim d_DiscoutmPercentAmount As Decimal
                    d_DiscoutmPercentAmount = 0
                    d_TotalPrice = d_TotalPrice - d_DiscoutmPercentAmount
                    total = AppUtilities.FormatAmount(Decimal.Round(d_TotalPrice, 2))
                End If
                dtCloneTable.Rows(cnt)("DiscountPercent") = 0
                dtCloneTable.Rows(cnt)("TotalPrice") = total
                cnt = cnt + 1
            Next
            cnt = 0
            ItemsGrid.Refresh()
            ApplyGstColumns()
            Dim perc As Decimal = 0
            ' For example, 100 off a total of 300 gives Round(33.333, 2) = 33.33%. A 300 row then
            ' takes 99.99 off and ends at 200.01, so the rounded percentage can miss the amount by
            ' a little.
            perc = Math.Round(CDbl(discountValue) / CDbl(_totalAmount) * 100, 2)
            ' An amount larger than the total, or a negative one, gives a percentage outside
            ' 0–100. In that case the rows stay at the zero discount set by the first pass.
            If perc >= 0 AndAlso perc <= 100 Then
                cnt = 0
                For Each row As DataRow In dtCloneTable.Rows
                    QTY = Val(row("UIQty").ToString)
                    S_Price = Val(row("SalePrice").ToString)
                    Dim d_TotalPrice As Decimal
                    d_TotalPrice = 0
                    If Val(QTY) <= 0 Then
                        total = AppUtilities.FormatAmount(d_TotalPrice)
                    Else
                        d_TotalPrice = CDec(Val(QTY) * Val(S_Price))
                        Dim d_DiscoutmPercentAmount As Decimal
                        d_DiscoutmPercentAmount = 0
                        If Val(perc) > 0 Then
                            d_DiscoutmPercentAmount = CDec(d_TotalPrice * Val(perc) / 100)
                        End If
                        d_TotalPrice = d_TotalPrice - d_DiscoutmPercentAmount
                        total = AppUtilities.FormatAmount(Decimal.Round(d_TotalPrice, 2))
                    End If
                    dtCloneTable.Rows(cnt)("DiscountPercent") = perc
                    dtCloneTable.Rows(cnt)("TotalPrice") = total
                    cnt = cnt + 1
                Next
                cnt = 0
                ItemsGrid.Refresh()
                ApplyGstColumns()
            End If
        End If
    End Sub

    Private Sub OnPickerClick(ByVal sender As Object, ByVal e As EventArgs) Handles SearchItemButton.Click
        OpenItemPicker()
    End Sub

    ''' <summary>
    ''' On OK with a chosen item, the three ItemTextBox handlers are detached while the name is
    ''' written in. This stops the type-ahead list from opening and stops the commit flags from
    ''' being reset, and LoadProductByName is called directly. The handlers are re-attached
    ''' afterwards. Cancel returns focus to the item box, and OK with no selection does nothing.
    ''' </summary>
    Private Sub OpenItemPicker()
        Dim searchForm As New ProductSearchForm
        Dim result As DialogResult = searchForm.ShowDialog(Me)
        If result = Windows.Forms.DialogResult.OK Then
            If searchForm._selectedItemId <> String.Empty Then
                RemoveHandler ItemTextBox.KeyDown, AddressOf ProductSearchKeyDown
                RemoveHandler ItemTextBox.Leave, AddressOf ProductSearchLeave
                RemoveHandler ItemTextBox.TextChanged, AddressOf FilterProductList
                ItemTextBox.Text = searchForm._selectedItemId
                LoadProductByName(searchForm._selectedItemId)
                AddHandler ItemTextBox.KeyDown, AddressOf ProductSearchKeyDown
                AddHandler ItemTextBox.Leave, AddressOf ProductSearchLeave
                AddHandler ItemTextBox.TextChanged, AddressOf FilterProductList
            End If
        Else
            ItemTextBox.Focus()
        End If
    End Sub

End Class
