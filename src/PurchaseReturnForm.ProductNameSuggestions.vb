' Drives the product-name autocomplete on the purchase return form, along with keystroke
' filtering, placeholder hints and Tab routing for the nearby inputs. LoadProductNames fills
' LookupCache from the active-items table and sets _hasProducts, so typing gives no suggestions
' until it has run. Typing in ItemBox then filters that cache into ItemsList. Enter, Tab or a
' click copies the chosen name back, and NormalizeSearchText title-cases it and calls
' LoadProductByName when the name exists in the database. _isItemSelected is shared by the filter,
' the keyboard handlers and the Leave handler, and lets one ItemBox.Leave pass without hiding the
' list.
Partial Public Class PurchaseReturnForm
    Inherits Form

    ''' <summary>
    ''' Accepts only digits, control keys and a single decimal point, with at most two digits after
    ''' the point. For "12.34" with the caret after the point, Length 5 minus IndexOf 2 gives 3, so
    ''' another digit is rejected. For "12.3" the result is 2, so the digit is accepted. A caret
    ''' placed before the point still allows digits.
    ''' </summary>
    Private Sub ValidateShippingTaxKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ShippingTaxCombo.KeyPress
        If Not (Char.IsNumber(e.KeyChar) OrElse Char.IsControl(e.KeyChar) OrElse e.KeyChar = ".") Then
            e.Handled = True
        End If
        ' Rejects a second point, which the first check lets through.
        If ShippingTaxCombo.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If
        If ShippingTaxCombo.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) Then
            If ShippingTaxCombo.SelectionStart > ShippingTaxCombo.Text.IndexOf(".") Then
                If (ShippingTaxCombo.Text.Length - ShippingTaxCombo.Text.IndexOf(".")) = 3 Then
                    e.Handled = True
                End If
            End If
        End If
    End Sub

    Private Sub ResetOversizedValue(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CessCombo.TextChanged
        ' Val reads the leading numeric part, so "1200abc" counts as 1200 and resets the field.
        ' Setting Text raises TextChanged again, but Val("0") is 0, so it does not loop.
        If Val(CessCombo.Text) > 999 Then
            CessCombo.Text = "0"
            CessCombo.Select(CessCombo.Text.Length, 0)
        End If
    End Sub
    Private Sub FocusCodeBox(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BarcodeLabel.Click
        CodeBox.Focus()
    End Sub

    Private Sub FocusSerialNoBox(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SerialBarcodeLabel.Click
        SerialNoBox.Focus()
    End Sub

    Private Sub LoadProductNames()
        SerialsTable = BillingData.LoadLookupTable("allactiveitems")

        If SerialsTable.Rows.Count > 0 Then
            _hasProducts = True
        End If


        ' Each name is stored as the key and, lower-cased, as the value, so matching is
        ' case-insensitive while the list shows the original spelling.
        For Each dtr As DataRow In SerialsTable.Rows
            LookupCache.Add(dtr.Item("ProductName").ToString, dtr.Item("ProductName").ToString.ToLower)
        Next

    End Sub

#Region "  Item Details  "

    Private Sub FilterSuggestions(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ItemBox.TextChanged
        Dim itemName As String
        Dim xItem As KeyValuePair(Of String, String)
        ' Empty or whitespace-only text falls through to HideSuggestions.
        If (Trim(ItemBox.Text).Count > 0) Then

            ItemsList.Items.Clear()

            If (_hasProducts = True) Then

                itemName = Trim(ItemBox.Text).ToLower

                ItemsList.BeginUpdate()

                For Each xItem In LookupCache
                    ' Substring match anywhere in the name, so "salt" matches "Rock Salt".
                    If (xItem.Value.Contains(itemName)) Then
                        ItemsList.Items.Add(xItem.Key)
                    End If
                Next

                ItemsList.EndUpdate()

                If (ItemsList.Items.Count > 0) Then

                    ' Allows 20 pixels per row for fewer than ten matches, so 4 matches give 80.
                    ' Ten or more are capped at 145 and the list scrolls.
                    If (ItemsList.Items.Count < 10) Then
                        ItemsList.Height = 20 * ItemsList.Items.Count
                    Else
                        ItemsList.Height = 145
                    End If

                    ItemsList.Visible = True
                    ' Sets the flag so the next ItemBox.Leave keeps the list open once, letting
                    ' focus move into it.
                    _isItemSelected = True
                Else
                    ItemsList.Visible = False
                End If

            End If

            Return
        End If

        HideSuggestions()
    End Sub

    Private Sub HideSuggestions()
        ItemsList.Visible = False
        ItemsList.Items.Clear()
    End Sub

    Private Sub HandleSearchKeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ItemBox.KeyDown

        ' Tab reaches KeyDown only because HandleSearchPreviewKeyDown marks it as an input key.
        ' That handler has already normalised the text, so this branch only moves focus and hides
        ' the list.
        If e.KeyCode = Keys.Tab Then
            UnitCombo.Focus()
            HideSuggestions()
            e.Handled = True
            Return
        End If

        Dim xItem As KeyValuePair(Of String, String)

        ' If the list is already showing, Down or PageDown just selects its first row and moves
        ' focus into it. Otherwise the list is filled with every cached name, unfiltered.
        If e.KeyCode = Keys.PageDown Or e.KeyCode = Keys.Down Then

            If ItemsList.Visible = True Then
                ItemsList.SelectedIndex = 0
                _isItemSelected = True
                ItemsList.Focus()
                e.Handled = True
                Return
            End If

            ' Shows the list only when there is at least one cached name.
            If (LookupCache.Count > 0) Then
                ItemsList.Visible = True
            End If

            ItemsList.BeginUpdate()

            For Each xItem In LookupCache
                ItemsList.Items.Add(xItem.Key)
            Next

            ItemsList.EndUpdate()

            If (ItemsList.Items.Count > 0) Then

                If (ItemsList.Items.Count < 10) Then
                    ItemsList.Height = 20 * ItemsList.Items.Count
                Else
                    ItemsList.Height = 145
                End If

                ItemsList.SelectedIndex = 0
                _isItemSelected = True
                ItemsList.Focus()

            End If

            e.Handled = True

        End If

    End Sub


    Private Sub HandleSuggestionKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ItemsList.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Assigning ItemBox.Text fires FilterSuggestions, which can reopen the list. That is
            ' why HideSuggestions runs last.
            ItemBox.Text = ItemsList.SelectedItem
            UnitCombo.Focus()
            NormalizeSearchText()
            HideSuggestions()
            e.Handled = True
            Return
        End If
        If e.KeyCode = Keys.Escape Then
            HideSuggestions()
            e.Handled = True
        End If
    End Sub


    Private Sub SelectSuggestionByMouse(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ItemsList.MouseClick
        ' SelectedIndex is -1 when the click lands on no row, so the text is changed only for a
        ' real selection.
        If (ItemsList.Items.Count > 0) And (ItemsList.SelectedIndex > -1) Then
            ItemBox.Text = ItemsList.SelectedItem
            NormalizeSearchText()
            UnitCombo.Focus()
            HideSuggestions()
        End If

    End Sub


    Private Sub HideSuggestionsOnLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ItemBox.Leave
        ' Consumes the flag, so only the first Leave after it was set is skipped.
        If (_isItemSelected = True) Then
            _isItemSelected = False
            Return
        End If
        HideSuggestions()
    End Sub

    Private Sub HandleSuggestionPreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles ItemsList.PreviewKeyDown
        ' IsInputKey stops the form's own Tab navigation, so focus goes to UnitCombo as set here.
        If e.KeyData = Keys.Tab Then
            ItemBox.Text = ItemsList.SelectedItem
            NormalizeSearchText()
            UnitCombo.Focus()
            HideSuggestions()
            e.IsInputKey = True
        End If
    End Sub


    Private Sub HandleSearchPreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles ItemBox.PreviewKeyDown
        If e.KeyData = Keys.Tab Then

            NormalizeSearchText()

            UnitCombo.Focus()
            HideSuggestions()
            e.IsInputKey = True

        End If
    End Sub

    Private Sub NormalizeSearchText()
        ' Does nothing once IsClosed is true. The text is title-cased even when no product
        ' matches, but LoadProductByName runs only for an existing name.
        If (IsClosed = False) Then
            If ItemBox.Text <> "" Then
                ItemBox.Text = AppUtilities.ToTitleCase(Trim(ItemBox.Text))
                If DatabaseChecks.ProductNameExists(Trim(ItemBox.Text)) = True Then

                    LoadProductByName(Trim(ItemBox.Text))

                End If
            End If
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Passes values through DashboardForm's DocumentType and DocumentNumber. It sends "Product"
    ''' with an empty number to the dialog, and if the dialog leaves "Product Added", the number
    ''' holds the new product's name and both fields are cleared. ItemBox is emptied and refocused
    ''' when its text names no existing product.
    ''' </summary>
    Private Sub OpenAddProductDialog(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles AddItemLink.LinkClicked
        My.Forms.DashboardForm.DocumentType = "Product"
        My.Forms.DashboardForm.DocumentNumber = ""
        Dim addedProductForm As New ProductEntryForm
        addedProductForm.ShowDialog()
        addedProductForm.Dispose()

        If My.Forms.DashboardForm.DocumentType = "Product Added" Then
            ItemBox.Text = My.Forms.DashboardForm.DocumentNumber
            My.Forms.DashboardForm.DocumentNumber = String.Empty
            My.Forms.DashboardForm.DocumentType = String.Empty
        End If

        If DatabaseChecks.ProductNameExists(ItemBox.Text) = True Then
            Dim prod_descCtrl As String = ItemBox.Text
            ItemBox.Text = prod_descCtrl

            LoadProductByName(ItemBox.Text)

            Return
        End If

        ItemBox.Text = ""
        ItemBox.Focus()
    End Sub

    ''' <summary>
    ''' Same rule as ValidateShippingTaxKeyPress: digits, one point and at most two decimal places.
    ''' </summary>
    Private Sub ValidateItemTaxKeyPress(sender As Object, e As KeyPressEventArgs) Handles ItemTaxCombo.KeyPress

        If Not (Char.IsNumber(e.KeyChar) OrElse Char.IsControl(e.KeyChar) OrElse e.KeyChar = ".") Then
            e.Handled = True
        End If
        If ItemTaxCombo.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If
        If ItemTaxCombo.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) Then
            If ItemTaxCombo.SelectionStart > ItemTaxCombo.Text.IndexOf(".") Then
                If (ItemTaxCombo.Text.Length - ItemTaxCombo.Text.IndexOf(".")) = 3 Then
                    e.Handled = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' DescriptionLabel acts as a placeholder over ProductDescriptionBox and is hidden while the
    ''' box has focus.
    ''' </summary>
    Private Sub HideHintLabel(sender As Object, e As EventArgs) Handles ProductDescriptionBox.GotFocus
        DescriptionLabel.Visible = False
    End Sub

    Private Sub UpdateHintLabelVisibility(sender As Object, e As EventArgs) Handles ProductDescriptionBox.LostFocus
        ' Whitespace-only text counts as empty, so the hint returns.
        If Trim(ProductDescriptionBox.Text).Length > 0 Then
            DescriptionLabel.Visible = False
        Else
            DescriptionLabel.Visible = True
        End If
    End Sub
    Private Sub HideHintAndFocusInput(sender As Object, e As EventArgs) Handles DescriptionLabel.Click
        DescriptionLabel.Visible = False
        ProductDescriptionBox.Focus()
    End Sub
    Private Sub HideHintIfFilled(sender As Object, e As EventArgs) Handles ProductDescriptionBox.TextChanged
        ' Uses the untrimmed length, so typing even a space hides the hint.
        If ProductDescriptionBox.Text.Length > 0 Then
            DescriptionLabel.Visible = False
        End If
    End Sub

    Private Sub MarkItemTaxListClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles ItemTaxCombo.DropDownClosed
        ' Fires whenever the drop-down closes, whether or not a value was picked.
        SkipItemTaxOnce = True
    End Sub

    Private Sub MarkCessListClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles CessCombo.DropDownClosed
        SkipCessOnce = True
    End Sub


    Private Sub AdvanceToCodeBoxOnTab(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles BillNumberBox.PreviewKeyDown
        ' Works with SuppressTabOnBillNumberBox: marking Tab as an input key bypasses normal tab
        ' order and sends focus to CodeBox, and the KeyDown handler then swallows the Tab.
        If e.KeyCode = Keys.Tab Then
            CodeBox.Focus()
            e.IsInputKey = True
        End If
    End Sub

    Private Sub SuppressTabOnBillNumberBox(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles BillNumberBox.KeyDown
        If e.KeyCode = Keys.Tab Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Has no Handles clause, so it runs only when attached with AddHandler. Paired with
    ''' SuppressTabOnSqlBox, it sends Tab to ShippingCheckBox.
    ''' </summary>
    Private Sub AdvanceToSqlBoxOnTab(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs)
        If e.KeyCode = Keys.Tab Then
            ShippingCheckBox.Focus()
            e.IsInputKey = True
        End If
    End Sub

    Private Sub SuppressTabOnSqlBox(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Tab Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Also lacks a Handles clause. Paired with SuppressTabOnRvBox, it sends Tab to DatePicker.
    ''' </summary>
    Private Sub AdvanceToRvBoxOnTab(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs)
        If e.KeyCode = Keys.Tab Then
            DatePicker.Focus()
            e.IsInputKey = True
        End If
    End Sub

    Private Sub SuppressTabOnRvBox(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Tab Then
            e.Handled = True
        End If
    End Sub
    Private Sub BlockNavigationKeys(sender As Object, e As KeyEventArgs) Handles DatePicker.KeyDown
        ' Swallows Home, End, Up and Down so that they have no effect on DatePicker.
        If e.KeyCode = Keys.Home Or e.KeyCode = Keys.End Or e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up Then
            e.Handled = True
        End If
    End Sub

End Class
