' Handles item entry on the sale order form: choosing a product from a suggestion list or a lookup
' dialog, loading its details, showing its past sale prices, switching between two units of
' measure, and spreading a bulk discount over every row of ItemsTable. Typed text flows through
' CommitSearchText into LoadProductByName, while the suggestion list is filled from the keys of
' _itemCache. The _ignoreNextLeave flag links the arrow-key handler to the Leave handler, so
' moving focus into the list does not close it. Results from the product, area and lookup dialogs
' come back through DashboardForm's DocumentType and DocumentNumber or through the dialog's own
' fields. Several PreviewKeyDown and KeyDown pairs replace the normal Tab order.
Imports System.Data.SqlServerCe

Partial Public Class SaleOrderForm
    Inherits Form

    ''' <summary>
    ''' Tab jumps to the unit box and closes the list. Down/PageDown and Up/PageUp either move into
    ''' a list that is already showing or fill the list from the _itemCache keys and then focus it.
    ''' The Down keys select the first entry and the Up keys select the last; apart from that the
    ''' two branches are the same.
    ''' </summary>
    Private Sub OnSearchKeyDown(sender As Object, e As KeyEventArgs) Handles ItemTextBox.KeyDown

        'Search Product Name
        If (e.KeyCode = Keys.Tab) Then

            UomBox.Focus()
            HideProductSuggestions()

            e.Handled = True

            Exit Sub

        End If

        If (e.KeyCode = Keys.PageDown) Or (e.KeyCode = Keys.Down) Then

            If (ItemList.Visible = True) Then

                ItemList.SelectedIndex = 0
                ' Set before focusing the list so that OnSearchLeave, which fires as the text box
                ' loses focus, skips hiding the list that focus is moving into.
                _ignoreNextLeave = True
                ItemList.Focus()
                e.Handled = True

            Else

                ' The list only becomes visible when the cache has entries, but the fill loop and
                ' e.Handled below still run when it is empty.
                If (_itemCache.Count > 0) Then
                    ItemList.Visible = True
                End If

                ItemList.BeginUpdate()

                For Each item In _itemCache

                    ItemList.Items.Add(item.Key)

                Next

                ItemList.EndUpdate()

                If (ItemList.Items.Count > 0) Then
                    ' Height is 20 px per entry below ten entries (4 entries give 80) and a fixed
                    ' 145 px from ten upward, so longer lists scroll.
                    If (ItemList.Items.Count < 10) Then
                        ItemList.Height = 20 * (ItemList.Items.Count)
                    Else
                        ItemList.Height = 145
                    End If
                    ItemList.SelectedIndex = 0
                    _ignoreNextLeave = True
                    ItemList.Focus()
                End If

                ' Handled even when nothing was added, so the arrow key never reaches the text box
                ' caret.
                e.Handled = True

            End If

        End If

        If (e.KeyCode = Keys.PageUp) Or (e.KeyCode = Keys.Up) Then

            If (ItemList.Visible = True) Then

                ItemList.SelectedIndex = ItemList.Items.Count - 1
                _ignoreNextLeave = True
                ItemList.Focus()
                e.Handled = True

            Else

                If (_itemCache.Count > 0) Then
                    ItemList.Visible = True
                End If

                ItemList.BeginUpdate()

                For Each item In _itemCache

                    ItemList.Items.Add(item.Key)

                Next

                ItemList.EndUpdate()

                If (ItemList.Items.Count > 0) Then
                    If (ItemList.Items.Count < 10) Then
                        ItemList.Height = 20 * (ItemList.Items.Count)
                    Else
                        ItemList.Height = 145
                    End If
                    ItemList.SelectedIndex = (ItemList.Items.Count - 1)
                    _ignoreNextLeave = True
                    ItemList.Focus()
                End If

                e.Handled = True

            End If

        End If

    End Sub

    ''' <summary>
    ''' Enter takes the highlighted suggestion into the text box and loads that product through
    ''' CommitSearchText. Escape only closes the list and keeps whatever was typed.
    ''' </summary>
    Private Sub OnSuggestionKeyDown(sender As Object, e As KeyEventArgs) Handles ItemList.KeyDown

        'Search Product Name
        If (e.KeyCode = Keys.Enter) Then
            ItemTextBox.Text = ItemList.SelectedItem
            UomBox.Focus()
            CommitSearchText()
            HideProductSuggestions()
            e.Handled = True
            Exit Sub
        End If

        If (e.KeyCode = Keys.Escape) Then
            HideProductSuggestions()
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Both conditions are checked so that a click with nothing selected does not overwrite the
    ''' text box. This path commits before moving focus, the reverse of the Enter path.
    ''' </summary>
    Private Sub OnSuggestionMouseDown(sender As Object, e As MouseEventArgs) Handles ItemList.MouseClick

        If (ItemList.Items.Count > 0 And ItemList.SelectedIndex > -1) Then
            ItemTextBox.Text = ItemList.SelectedItem
            CommitSearchText()
            UomBox.Focus()
            HideProductSuggestions()
        End If

    End Sub

    ''' <summary>
    ''' The flag is consumed once, so only the Leave that the arrow keys caused is ignored, and the
    ''' next real departure hides the suggestions.
    ''' </summary>
    Private Sub OnSearchLeave(sender As Object, e As EventArgs) Handles ItemTextBox.Leave
        If _ignoreNextLeave = True Then
            _ignoreNextLeave = False
            Exit Sub
        End If
        HideProductSuggestions()
    End Sub

    ''' <summary>
    ''' Tab is caught in PreviewKeyDown because it would otherwise be treated as a navigation key.
    ''' Setting IsInputKey lets the control receive it as input, after the selection has already
    ''' been committed and focus moved.
    ''' </summary>
    Private Sub OnSearchPreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles ItemList.PreviewKeyDown
        'Search Product Name
        If (e.KeyData = Keys.Tab) Then
            ItemTextBox.Text = ItemList.SelectedItem
            CommitSearchText()
            UomBox.Focus()
            HideProductSuggestions()
            e.IsInputKey = True
        End If
    End Sub

    ''' <summary>
    ''' While _isEditing is set the handler returns before marking Tab as input, so the typed name
    ''' is not committed on Tab.
    ''' </summary>
    Private Sub OnSearchPreviewTabKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles ItemTextBox.PreviewKeyDown
        If _isEditing Then
            Return
        End If
        If (e.KeyData = Keys.Tab) Then
            CommitSearchText()
            UomBox.Focus()
            HideProductSuggestions()
            e.IsInputKey = True
        End If
    End Sub

    ''' <summary>
    ''' Returns at once while _isClosing is set, so no database lookup runs then. The text is
    ''' title-cased and trimmed and written back first, so the existence check and the load both use
    ''' that form. An empty box is skipped, and an unknown name keeps its new casing but loads
    ''' nothing.
    ''' </summary>
    Private Sub CommitSearchText()

        If _isClosing Then
            Return
        End If

        If Not ItemTextBox.Text = "" Then
            ItemTextBox.Text = AppUtilities.ToTitleCase(Trim(ItemTextBox.Text))
            If DatabaseChecks.ProductNameExists(Trim(ItemTextBox.Text)) Then
                LoadProductByName(Trim(ItemTextBox.Text))
            End If
        End If

    End Sub


    Private Sub OnAddProductClick(sender As Object, e As EventArgs) Handles AddItemButton.Click

        AddProduct()

    End Sub

    ''' <summary>
    ''' The product dialog hands its result back through DashboardForm. DocumentType is "Product"
    ''' going in and "Product Added" on success, with DocumentNumber holding the new name. Both are
    ''' cleared once read.
    ''' </summary>
    Private Sub AddProduct()

        ' Both handoff fields are reset before the dialog opens, so a "Product Added" left over
        ' from an earlier dialog is not mistaken for this one's result.
        My.Forms.DashboardForm.DocumentType = "Product"
        My.Forms.DashboardForm.DocumentNumber = ""

        Dim productForm As New ProductEntryForm
        productForm.ShowDialog()

        If (My.Forms.DashboardForm.DocumentType = "Product Added") Then
            ItemTextBox.Text = My.Forms.DashboardForm.DocumentNumber
            My.Forms.DashboardForm.DocumentNumber = String.Empty
            My.Forms.DashboardForm.DocumentType = String.Empty
        End If

        ' This check runs whether or not the dialog added anything, so an existing name already in
        ' the box is reloaded as well. Otherwise the box is cleared and focused.
        If (DatabaseChecks.ProductNameExists(ItemTextBox.Text)) Then

            Dim productName As String = ItemTextBox.Text

            ' The cache is cleared and rebuilt so the new name appears in later suggestions. The
            ' name is saved before the rebuild and written back afterwards, so LoadProductByName
            ' reads it from the box.
            _itemCache.Clear()
            LoadProductNames()

            ItemTextBox.Text = productName

            LoadProductByName(ItemTextBox.Text)

        Else

            ItemTextBox.Text = ""
            ItemTextBox.Focus()

        End If

    End Sub

    ''' <summary>
    ''' Allows only digits, control keys and one dot, with at most two decimals. The third check
    ''' blocks a digit typed after the dot once two digits follow it: for "12.50" the length is 5
    ''' and IndexOf(".") is 2, so 5 - 2 = 3 blocks the key. Digits before the dot are still
    ''' accepted. Only keystrokes are filtered.
    ''' </summary>
    Private Sub ItemTaxBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ItemTaxBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) And Not Char.IsControl(e.KeyChar) And Not e.KeyChar = "." Then
            e.Handled = True
        End If
        If ((ItemTaxBox.Text.Contains(".")) And (e.KeyChar = ".")) Then
            e.Handled = True
        End If
        If (ItemTaxBox.Text.Contains(".") And Char.IsNumber(e.KeyChar) And Not ItemTaxBox.SelectionStart <= ItemTaxBox.Text.IndexOf(".") And (ItemTaxBox.Text.Length - ItemTaxBox.Text.IndexOf(".")) = 3) Then
            e.Handled = True
        End If
    End Sub

    Private Sub CessBox_TextChanged(sender As Object, e As EventArgs) Handles CessBox.TextChanged

        ' Val reads the leading number, so "1000" or "1500kg" resets to "0" and the caret moves to
        ' the end. Writing "0" raises TextChanged again, but that value passes the check.
        If (Val(CessBox.Text) > 999) Then
            CessBox.Text = "0"
            CessBox.Select(CessBox.Text.Length, 0)
        End If

    End Sub

    Private Sub CalculateButton_Click(sender As Object, e As EventArgs) Handles CalculateButton.Click

        Dim gstForm As New GstCalculatorForm
        gstForm.ShowDialog(Me)

    End Sub

    Private Sub ItemTaxBox_DropDownClosed(sender As Object, e As EventArgs) Handles ItemTaxBox.DropDownClosed
        ' Records that the tax list was closed; CessBox_DropDownClosed below keeps the same kind
        ' of flag for the cess list.
        _itemTaxListClosed = True
    End Sub

    Private Sub CessBox_DropDownClosed(sender As Object, e As EventArgs) Handles CessBox.DropDownClosed
        _cessListClosed = True
    End Sub

    ''' <summary>
    ''' On entering the price box, shows this client's history for the product. The client id is
    ''' found from the client name and mobile number.
    ''' </summary>
    Private Sub SalePriceTextBox_Enter(sender As Object, e As EventArgs) Handles SalePriceTextBox.Enter

        If Not Trim(ItemTextBox.Text) = "" Then

            'Load Product History
            ShowProductSuggestions("SALEITEMCLIENT", FindClientId(Trim(ClientBox.Text), Trim(MobileTextBox.Text)), BillingData.GetProductIdByName(Trim(ItemTextBox.Text)))

        End If

    End Sub

    Private Sub HideSuggestionGrid(sender As Object, e As EventArgs) Handles SalePriceTextBox.Leave

        TransactionsGrid.Visible = False
    End Sub

    ''' <summary>
    ''' Does nothing unless DashboardForm.ShowItemHistory is set and the typed name exists; in those
    ''' cases the grid keeps its current state. The grid is 19 px per row plus 21 px (3 rows give 78
    ''' px) and sits 24 px below SignLabel1. An empty history hides the grid.
    ''' </summary>
    Private Sub ShowProductSuggestions(ByVal historyType As String, ByVal clientId As String, ByVal productId As String)

        If Not My.Forms.DashboardForm.ShowItemHistory Then
            Exit Sub
        End If


        If (DatabaseChecks.ProductNameExists(Trim(ItemTextBox.Text))) Then
            Dim historyTable As DataTable = BillingData.GetItemHistory(historyType, productId, clientId)

            If (historyTable.Rows.Count > 0) Then
                TransactionsGrid.RowTemplate.Height = 19
                TransactionsGrid.DataSource = historyTable
                TransactionsGrid.Height = (19 * historyTable.Rows.Count) + 21
                TransactionsGrid.Location = New Point(SignLabel1.Location.X, SignLabel1.Location.Y + 24)
                TransactionsGrid.Visible = True
                TransactionsGrid.ClearSelection()
            Else
                TransactionsGrid.Visible = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' Each Up or Down press switches between the client-specific history and the history for all
    ''' clients, and _lastSearchType records which one is showing. Any value other than "SALEITEM",
    ''' including the first press, shows the all-client history. The key is marked handled even when
    ''' the item box is empty.
    ''' </summary>
    Private Sub OnSearchArrowKeyDown(sender As Object, e As KeyEventArgs) Handles SalePriceTextBox.KeyDown
        If (e.KeyCode = Keys.Down) Or (e.KeyCode = Keys.Up) Then

            If Not Trim(ItemTextBox.Text) = "" Then

                'Load Product History
                If _lastSearchType = "SALEITEM" Then
                    ShowProductSuggestions("SALEITEMCLIENT", FindClientId(Trim(ClientBox.Text), Trim(MobileTextBox.Text)), BillingData.GetProductIdByName(Trim(ItemTextBox.Text)))
                    _lastSearchType = "SALEITEMCLIENT"
                Else
                    ShowProductSuggestions("SALEITEM", String.Empty, BillingData.GetProductIdByName(Trim(ItemTextBox.Text)))
                    _lastSearchType = "SALEITEM"
                End If

            End If

            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Each Tab override below comes as a pair. The PreviewKeyDown handler moves focus and sets
    ''' IsInputKey, which makes Tab reach KeyDown, and the KeyDown handler then marks it handled so
    ''' the control does nothing more with it.
    ''' </summary>
    Private Sub OnFirstFieldTabHandled(sender As Object, e As KeyEventArgs) Handles ClientGstinTextBox.KeyDown
        If (e.KeyCode = Keys.Tab) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Tab from the GSTIN box goes straight to the code box.
    ''' </summary>
    Private Sub OnSecondFieldTabKey(sender As Object, e As PreviewKeyDownEventArgs) Handles ClientGstinTextBox.PreviewKeyDown
        If (e.KeyCode = Keys.Tab) Then
            CodeTextBox.Focus()
            e.IsInputKey = True
        End If
    End Sub

    ''' <summary>
    ''' The date picker gets focus once the form is first shown, which is where the Tab loop ending
    ''' at the save button returns.
    ''' </summary>
    Private Sub OnThirdFieldEnter(sender As Object, e As EventArgs) Handles Me.Shown
        DatePicker.Focus()
    End Sub

    ''' <summary>
    ''' Tab from the add button goes to the discount checkbox.
    ''' </summary>
    Private Sub OnFourthFieldTabKey(sender As Object, e As PreviewKeyDownEventArgs) Handles AddButton.PreviewKeyDown
        If (e.KeyCode = Keys.Tab) Then
            ApplyDiscountCheckBox.Focus()
            e.IsInputKey = True
        End If
    End Sub

    Private Sub OnFifthFieldTabHandled(sender As Object, e As KeyEventArgs) Handles AddButton.KeyDown
        If (e.KeyCode = Keys.Tab) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Tab from the remarks box goes to the print button.
    ''' </summary>
    Private Sub OnSixthFieldTabKey(sender As Object, e As PreviewKeyDownEventArgs) Handles RemarksTextBox.PreviewKeyDown
        If (e.KeyCode = Keys.Tab) Then
            PrintButton.Focus()
            e.IsInputKey = True
        End If
    End Sub

    Private Sub OnSeventhFieldTabHandled(sender As Object, e As KeyEventArgs) Handles RemarksTextBox.KeyDown
        If (e.KeyCode = Keys.Tab) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Tab from the save button wraps back to the date, closing the keyboard loop.
    ''' </summary>
    Private Sub OnEighthFieldTabKey(sender As Object, e As PreviewKeyDownEventArgs) Handles SaveButton.PreviewKeyDown
        If (e.KeyCode = Keys.Tab) Then
            DatePicker.Focus()
            e.IsInputKey = True
        End If
    End Sub

    Private Sub OnNinthFieldTabHandled(sender As Object, e As KeyEventArgs) Handles SaveButton.KeyDown
        If (e.KeyCode = Keys.Tab) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' The redirect applies only when the first client type is selected; for other types the state
    ''' box keeps the normal Tab order.
    ''' </summary>
    Private Sub OnTypeTabKey(sender As Object, e As PreviewKeyDownEventArgs) Handles StateBox.PreviewKeyDown
        If (ClientTypeBox.SelectedIndex = 0) Then
            If (e.KeyCode = Keys.Tab) Then
                CodeTextBox.Focus()
                e.IsInputKey = True
            End If
        End If
    End Sub

    Private Sub OnTypeTabHandled(sender As Object, e As KeyEventArgs) Handles StateBox.KeyDown
        If (ClientTypeBox.SelectedIndex = 0) Then
            If (e.KeyCode = Keys.Tab) Then
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Home, End, Up and Down are swallowed, so these keys do not change the date in either picker.
    ''' </summary>
    Private Sub BlockNavigationKeys(sender As Object, e As KeyEventArgs) Handles DatePicker.KeyDown
        If (e.KeyCode = Keys.Home) Or (e.KeyCode = Keys.End) Or (e.KeyCode = Keys.Down) Or (e.KeyCode = Keys.Up) Then
            e.Handled = True
        End If
    End Sub

    Private Sub BlockNavigationKeysCopy(sender As Object, e As KeyEventArgs) Handles ValidTillPicker.KeyDown
        If (e.KeyCode = Keys.Home) Or (e.KeyCode = Keys.End) Or (e.KeyCode = Keys.Down) Or (e.KeyCode = Keys.Up) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' The percent box is cleared only when the user is typing here, so amounts set in code do not
    ''' wipe it. The layout is recomputed only when there is a positive subtotal.
    ''' </summary>
    Private Sub DiscountAllAmountTextBox_TextChanged(sender As Object, e As EventArgs) Handles DiscountAllAmountTextBox.TextChanged
        If (DiscountAllAmountTextBox.Focused) Then
            DiscountAllTextBox.Text = ""
        End If

        If _subTotal > 0 Then
            ApplyTaxColumnLayout()
        End If
    End Sub

    ''' <summary>
    ''' Same digit, single-dot, two-decimal filter as ItemTaxBox_KeyPress.
    ''' </summary>
    Private Sub OnDiscountKeyPress(sender As Object, e As KeyPressEventArgs) Handles DiscountAllAmountTextBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) And Not Char.IsControl(e.KeyChar) And Not e.KeyChar = "." Then
            e.Handled = True
        End If
        If ((DiscountAllAmountTextBox.Text.Contains(".")) And (e.KeyChar = ".")) Then
            e.Handled = True
        End If
        If (DiscountAllAmountTextBox.Text.Contains(".") And Char.IsNumber(e.KeyChar) And Not DiscountAllAmountTextBox.SelectionStart <= DiscountAllAmountTextBox.Text.IndexOf(".") And (DiscountAllAmountTextBox.Text.Length - DiscountAllAmountTextBox.Text.IndexOf(".")) = 3) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Runs only when Defaults.ShowLogo is set. Index 0 restores the first-unit prices saved
    ''' earlier and reloads details with a factor of 1; if nothing was saved, it does nothing. Index
    ''' 1 saves the first-unit prices once, then loads the second-unit prices. _firstUnitPricesSaved
    ''' is not reset here, so the prices saved the first time are kept.
    ''' </summary>
    Private Sub UomBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles UomBox.SelectedIndexChanged

        If (Defaults.ShowLogo) Then

            Select Case UomBox.SelectedIndex

                Case 0

                    If (_firstUnitPricesSaved) Then

                        SalePriceTextBox.Text = _firstUnitSalePrice
                        MrpTextBox.Text = _firstUnitMrp

                        ' LoadItemDetails is called between an explicit Open and Close, so
                        ' _connection must be closed on entry; calling Open on an already open
                        ' connection throws.
                        _connection.Open()

                        LoadItemDetails(BillingData.GetProductIdByName(Trim(ItemTextBox.Text)), "PRODUCT MASTER", String.Empty, MrpTextBox.Text, _minSalePrice, Trim(UomBox.Text), Val("1"))

                        _connection.Close()

                        Exit Sub
                    End If

                Case 1

                    If (_firstUnitPricesSaved = False) Then
                        _firstUnitSalePrice = Val(Trim(SalePriceTextBox.Text))
                        _firstUnitMrp = Trim(MrpTextBox.Text)
                        _firstUnitPricesSaved = True
                    End If

                    ' The returned array holds sale price, MRP, a second-unit value and the
                    ' conversion factor at indexes 0 to 3.
                    Dim prices() As String = AppUtilities.CalculateSecondUnitPrice(SaleType, Trim(ItemTextBox.Text), 1, Trim(SalePriceTextBox.Text))

                    SalePriceTextBox.Text = prices(0)
                    MrpTextBox.Text = prices(1)

                    If Not MrpTextBox.Text = String.Empty Then
                        ' A whole-number MRP drops its decimals: "120.00" gives 120 = CInt(120)
                        ' and shows "120", while "120.50" fails the test and is kept as it is.
                        If (Val(MrpTextBox.Text) = CInt(Val(MrpTextBox.Text))) Then
                            MrpTextBox.Text = CInt(Val(MrpTextBox.Text))
                        End If
                    End If

                    ' An empty, zero, negative or non-numeric factor falls back to "1" (Val gives
                    ' 0 for text), so "-2" becomes "1" and "12" is kept.
                    Dim conversionFactor As String = prices(3)
                    If (conversionFactor = String.Empty) Then
                        conversionFactor = "1"
                    Else
                        If (Val(conversionFactor) <= 0) Then
                            conversionFactor = "1"
                        End If
                    End If

                    Dim secondUnit As String = prices(2)

                    _connection.Open()

                    ' The second-unit value goes in the same argument position that the first-unit
                    ' path fills with _minSalePrice.
                    LoadItemDetails(BillingData.GetProductIdByName(Trim(ItemTextBox.Text)), "PRODUCT MASTER", String.Empty, MrpTextBox.Text, secondUnit, Trim(UomBox.Text), Val(conversionFactor))

                    _connection.Close()


            End Select

        End If

    End Sub

    ''' <summary>
    ''' Same digit, single-dot, two-decimal filter, applied to the MRP box.
    ''' </summary>
    Private Sub OnPriceKeyPress(sender As Object, e As KeyPressEventArgs) Handles MrpTextBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) And Not Char.IsControl(e.KeyChar) And Not e.KeyChar = "." Then
            e.Handled = True
        End If
        If ((MrpTextBox.Text.Contains(".")) And (e.KeyChar = ".")) Then
            e.Handled = True
        End If
        If (MrpTextBox.Text.Contains(".") And Char.IsNumber(e.KeyChar) And Not MrpTextBox.SelectionStart <= MrpTextBox.Text.IndexOf(".") And (MrpTextBox.Text.Length - MrpTextBox.Text.IndexOf(".")) = 3) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' A right click opens the row menu only when there are rows. The screen mouse position minus
    ''' the form's location, less 5 and 23 px, gives the point passed to Show relative to the form.
    ''' </summary>
    Private Sub OnGridMouseDown(sender As Object, e As MouseEventArgs) Handles ItemsGrid.MouseDown


        Select Case e.Button
            Case Windows.Forms.MouseButtons.Right
                If ItemsTable.Rows.Count > 0 Then

                    Dim menuX As Integer = System.Windows.Forms.Control.MousePosition.X - Me.Location.X - 5
                    Dim menuY As Integer = System.Windows.Forms.Control.MousePosition.Y - Me.Location.Y - 23

                    Dim menuLocation As New Point(menuX, menuY)

                    RightContextMenu.Show(Me, menuLocation)

                End If
        End Select

    End Sub

    ''' <summary>
    ''' Hands _grandTotal to the dialog. On OK, a non-empty value is applied as a percent or an
    ''' amount according to _selectedType; any other type is ignored.
    ''' </summary>
    Private Sub OnDiscountButtonClick(sender As Object, e As EventArgs) Handles ItemwiseDiscountMenuItem.Click

        If Not (ItemsTable.Rows.Count > 0) Then
            Exit Sub
        End If

        Dim discountForm As New DiscountDialog
        discountForm.mamt = _grandTotal

        If discountForm.ShowDialog(Me) = DialogResult.OK Then

            If Not (discountForm._selectedValue = String.Empty) And (discountForm._selectedType = "Percent") Then
                ApplyDiscount("PERCENT", discountForm._selectedValue)
            End If

            If Not (discountForm._selectedValue = String.Empty) And (discountForm._selectedType = "Amount") Then
                ApplyDiscount("AMOUNT", discountForm._selectedValue)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Rewrites DiscountPercent and TotalPrice on every row. The selrow counter moves with the For
    ''' Each, so Rows(selrow) is the row being read. Rows with a quantity of zero or less get a
    ''' total of 0 but still receive the discount value.
    ''' </summary>
    Private Sub ApplyDiscount(ByVal discountType As String, ByVal discountValue As String)


        If (discountType = "PERCENT") Then

            ' No discount is applied unless the subtotal is positive.
            If _subTotal <= 0 Then
                Exit Sub
            End If

            Dim percent As String = Trim(discountValue)

            ' A bare leading dot gets a zero: ".5" becomes "0.5", which is stored in
            ' DiscountPercent.
            If percent.StartsWith(".") Then
                percent = "0" & Trim(discountValue)
            End If

            Dim selrow As Integer = 0
            Dim JTLOQTY As String = String.Empty
            Dim JTLOACTCOST As String = String.Empty
            Dim JTLOCOST As String = String.Empty
            For Each tr As DataRow In ItemsTable.Rows

                JTLOQTY = Val(tr("UIQty").ToString())
                JTLOACTCOST = Val(tr("SalePrice").ToString())

                Dim JTLOPRICE As Decimal = 0

                If (Val(JTLOQTY) <= 0) Then
                    JTLOCOST = AppUtilities.FormatAmount(JTLOPRICE)
                Else
                    JTLOPRICE = Val(JTLOQTY) * Val(JTLOACTCOST)

                    Dim rjtlodis As Decimal = 0

                    If Val(percent) > 0 Then
                        ' Example: quantity 2 at 50 gives 100, and 10% takes off 10, leaving a
                        ' TotalPrice of 90.00.
                        rjtlodis = Convert.ToDecimal(JTLOPRICE) * Val(percent) / 100
                    End If

                    JTLOPRICE = JTLOPRICE - Convert.ToDecimal(rjtlodis)
                    JTLOCOST = AppUtilities.FormatAmount(Decimal.Round(JTLOPRICE, 2))

                End If

                ItemsTable.Rows(selrow)("DiscountPercent") = percent
                ItemsTable.Rows(selrow)("TotalPrice") = JTLOCOST

                selrow = selrow + 1

            Next

            selrow = 0
            ItemsGrid.Refresh()
            ApplyTaxColumnLayout()

        End If

        ' An amount is spread as a percent. The first pass resets every row to its undiscounted
        ' total and 0 percent and refreshes the layout. The amount is then converted to a percent
        ' of _subTotal, and the second pass applies that percent.
        If (discountType = "AMOUNT") Then

            If _subTotal = 0 Then
                Exit Sub
            End If

            Dim selrow As Integer = 0
            Dim JTLOQTY As String = String.Empty
            Dim JTLOACTCOST As String = String.Empty
            Dim JTLOCOST As String = String.Empty
            For Each tr As DataRow In ItemsTable.Rows

                JTLOQTY = Val(tr("UIQty").ToString())
                JTLOACTCOST = Val(tr("SalePrice").ToString())

                Dim JTLOPRICE As Decimal = 0

                If (Val(JTLOQTY) <= 0) Then
                    JTLOCOST = AppUtilities.FormatAmount(JTLOPRICE)
                Else
                    JTLOPRICE = Val(JTLOQTY) * Val(JTLOACTCOST)
                    Dim rjtlodis As Decimal = 0
                    ' rjtlodis is zero in this pass, so the total is just quantity times price.
                    JTLOPRICE = JTLOPRICE - Convert.ToDecimal(rjtlodis)
                    JTLOCOST = AppUtilities.FormatAmount(Decimal.Round(JTLOPRICE, 2))
                End If

                ItemsTable.Rows(selrow)("DiscountPercent") = 0
                ItemsTable.Rows(selrow)("TotalPrice") = JTLOCOST

                selrow = selrow + 1


            Next

            selrow = 0
            ItemsGrid.Refresh()
            ApplyTaxColumnLayout()

            'Percent Value
            Dim rjtlodisper As Decimal = 0

            ' _subTotal is read after the reset pass's ApplyTaxColumnLayout call. An amount of 50
            ' on a subtotal of 400 gives 12.5, so a row of 3 at 100 ends at 300 - 37.5 = 262.50.
            ' Convert.ToDecimal throws on text that is not a number.
            rjtlodisper = Math.Round(Convert.ToDecimal(discountValue) / _subTotal * 100, 2)

            ' A percent below 0 or above 100 skips the second pass, leaving the undiscounted
            ' totals written by the first pass.
            If (rjtlodisper >= 0 And rjtlodisper <= 100) Then

                selrow = 0
                For Each tr As DataRow In ItemsTable.Rows

                    JTLOQTY = Val(tr("UIQty").ToString())
                    JTLOACTCOST = Val(tr("SalePrice").ToString())

                    Dim JTLOPRICE As Decimal = 0

                    If (Val(JTLOQTY) <= 0) Then
                        JTLOCOST = AppUtilities.FormatAmount(JTLOPRICE)
                    Else
                        JTLOPRICE = Val(JTLOQTY) * Val(JTLOACTCOST)

                        Dim rjtlodis As Decimal = 0

                        If Val(rjtlodisper) > 0 Then
                            rjtlodis = Convert.ToDecimal(JTLOPRICE) * Val(rjtlodisper) / 100
                        End If

                        JTLOPRICE = JTLOPRICE - Convert.ToDecimal(rjtlodis)
                        JTLOCOST = AppUtilities.FormatAmount(Decimal.Round(JTLOPRICE, 2))

                    End If

                    ItemsTable.Rows(selrow)("DiscountPercent") = rjtlodisper
                    ItemsTable.Rows(selrow)("TotalPrice") = JTLOCOST

                    selrow = selrow + 1

                Next

                selrow = 0
                ItemsGrid.Refresh()
                ApplyTaxColumnLayout()

            End If

        End If

    End Sub

    Private Sub OnLookupClick(sender As Object, e As EventArgs) Handles SearchItemButton.Click
        OpenReferenceLookup()
    End Sub

    ''' <summary>
    ''' On OK with a non-empty _selectedItemId, that value is put in the item box and loaded by
    ''' name. Cancelling only returns focus to the item box, and an OK with an empty value does
    ''' nothing.
    ''' </summary>
    Private Sub OpenReferenceLookup()

        Dim searchForm As New ProductSearchForm
        If searchForm.ShowDialog(Me) = DialogResult.OK Then

            If Not searchForm._selectedItemId = String.Empty Then

                ' The KeyDown, Leave and TextChanged handlers are detached while the text is set
                ' and the product loaded, so that change does not trigger them; they are
                ' reattached afterwards.
                RemoveHandler ItemTextBox.KeyDown, AddressOf OnSearchKeyDown
                RemoveHandler ItemTextBox.Leave, AddressOf OnSearchLeave
                RemoveHandler ItemTextBox.TextChanged, AddressOf ShowProductSuggestions

                ItemTextBox.Text = searchForm._selectedItemId
                LoadProductByName(searchForm._selectedItemId)

                AddHandler ItemTextBox.KeyDown, AddressOf OnSearchKeyDown
                AddHandler ItemTextBox.Leave, AddressOf OnSearchLeave
                AddHandler ItemTextBox.TextChanged, AddressOf ShowProductSuggestions

            End If
        Else
            ItemTextBox.Focus()
        End If
    End Sub

    Private Sub UpdateDimensionPanelVisibility(sender As Object, e As EventArgs) Handles UomBox.Leave

        ' Exact, case-sensitive matches only; any other unit hides the area calculator link.
        If UomBox.Text = "SQY" Or UomBox.Text = "SQM" Or UomBox.Text = "SQF" Or UomBox.Text = "SQFT" Or UomBox.Text = "SQ FT" Then
            AreaCalculatorLink.Visible = True

        Else
            AreaCalculatorLink.Visible = False

        End If

    End Sub

    Private Sub AreaCalculatorLink_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles AreaCalculatorLink.LinkClicked
        ' The item name travels in DocumentType and "Sale Order" in DocumentNumber through
        ' DashboardForm, and the calculator then opens modally.
        My.Forms.DashboardForm.DocumentType = Trim(ItemTextBox.Text)
        My.Forms.DashboardForm.DocumentNumber = "Sale Order"
        Dim hlink As New AreaCalculatorForm
        hlink.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Nothing changes unless both length and width are non-blank. Quantity is length × width ×
    ''' quantity rounded to 2 places: 12, 10 and 2 give 240. A blank quantity reads as 0 through
    ''' Val. "SQFT" and "SQ FT" use the generic description without unit words. Focus then moves to
    ''' the quantity box.
    ''' </summary>
    Friend Sub UpdateDimensionText(length As String, width As String, quantity As String, showDescription As Boolean)

        If Not Trim(length) = "" And Not Trim(width) = "" Then

            QuantityTextBox.Text = AppUtilities.FormatAmount(Math.Round((Val(length) * Val(width) * Val(quantity)), 2))

            If showDescription Then

                Select Case UomBox.Text

                    Case "SQF"
                        ProductDescriptionTextBox.Text = "Dimension/Size : " + length + " FT x " + width + " FT   Quantity : " + quantity
                    Case "SQY"
                        ProductDescriptionTextBox.Text = "Dimension/Size : " + length + " YARD x " + width + " YARD   Quantity : " + quantity
                    Case "SQM"
                        ProductDescriptionTextBox.Text = "Dimension/Size : " + length + " METRE x " + width + " METRE   Quantity : " + quantity
                    Case Else
                        ProductDescriptionTextBox.Text = "Dimension/Size : " + length + " x " + width + "   Quantity : " + quantity

                End Select

            Else
                ProductDescriptionTextBox.Text = ""
            End If

            QuantityTextBox.Focus()

        End If

    End Sub


End Class
