' Handles key, focus and click events on the purchase entry form. It tidies and looks up typed
' item names, filters keys in the tax and cess boxes, shows or hides a description hint label, and
' opens the product, barcode and GST calculator dialogs. Values pass to and from dialogs through
' DocumentType and DocumentNumber on the dashboard form: they are set before a dialog opens and
' read after it closes. The price box shows past purchases of the item in a grid, and each Up or
' Down press switches that grid between supplier-specific and all-supplier history, tracked by
' ViewName. Paired PreviewKeyDown and KeyDown handlers send Tab to a fixed next control.
Partial Public Class PurchaseEntryForm
    Inherits Form

    ''' <summary>
    ''' Read by ValidateAndLookupItem, which does nothing while it is True.
    ''' </summary>
    Dim ItemListVisible As Boolean

    Private Sub HandleItemPreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles ItemNameBox.PreviewKeyDown
        ' Marking Tab as an input key keeps the form's default Tab navigation from moving focus
        ' after UnitComboBox has been focused.
        If e.KeyData = Keys.Tab Then
            ValidateAndLookupItem()
            UnitComboBox.Focus()
            hideitemslist()
            e.IsInputKey = True
        End If
    End Sub

    Private Sub ValidateAndLookupItem()
        If ItemListVisible = True Then Exit Sub ' Do not do anything if Item list box is visible.. the arrow keys are pressed
        If ItemNameBox.Text = "" Then Exit Sub
        ' The box is rewritten with the title-cased, trimmed text, so the existence check and
        ' FillItemByName below see that form.
        ItemNameBox.Text = AppUtilities.ToTitleCase(Trim(ItemNameBox.Text))
        If DatabaseChecks.ProductNameExists(Trim(ItemNameBox.Text)) Then FillItemByName(Trim(ItemNameBox.Text))
    End Sub

    Private Sub OnAddProductLinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles AddItemLink.LinkClicked
        ' Both shared fields are set before the product dialog opens and are read back after it
        ' closes.
        My.Forms.DashboardForm.DocumentType = "Product"
        My.Forms.DashboardForm.DocumentNumber = ""
        Dim frmx As New ProductEntryForm
        frmx.ShowDialog()
        frmx.Dispose()

        ' A "Product Added" result puts the returned name into the box and clears both shared
        ' fields, so later dialogs do not read stale values.
        If My.Forms.DashboardForm.DocumentType = "Product Added" Then
            ItemNameBox.Text = My.Forms.DashboardForm.DocumentNumber
            My.Forms.DashboardForm.DocumentNumber = String.Empty
            My.Forms.DashboardForm.DocumentType = String.Empty
        End If


        ' Runs even when no product was added. A known name clears the cache and reloads items,
        ' and the text is saved and restored around the reload. Any other text clears the box and
        ' refocuses it.
        If DatabaseChecks.ProductNameExists(ItemNameBox.Text) Then
            Dim tmpText As String = ItemNameBox.Text
            LookupCache.Clear()
            loadingitems()

            ItemNameBox.Text = tmpText
            FillItemByName(ItemNameBox.Text)
        Else
            ItemNameBox.Text = ""
            ItemNameBox.Focus()
        End If
    End Sub

    Private Sub OnItemTaxKeyPress(sender As Object, e As KeyPressEventArgs) Handles ItemTaxComboBox.KeyPress
        ' Only allow numbers, a '.' and control characters. 

        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
            ' A rejected character skips the period and decimal checks below.
            Exit Sub
        End If

        ' Allow only one period in the text box.
        If ItemTaxComboBox.Text.Contains(".") And (e.KeyChar = ".") Then
            e.Handled = True
        End If

        ' Allow at most two decimal places
        If ItemTaxComboBox.Text.Contains(".") = True AndAlso Char.IsNumber(e.KeyChar) AndAlso ItemTaxComboBox.SelectionStart > ItemTaxComboBox.Text.IndexOf(".") AndAlso (ItemTaxComboBox.Text.Length - ItemTaxComboBox.Text.IndexOf(".")) = 3 Then
            e.Handled = True
        End If
    End Sub

    Private Sub OnCessKeyPress(sender As Object, e As KeyPressEventArgs) Handles CessComboBox.KeyPress
        ' Only allow numbers, a '.' and control characters. 

        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Exit Sub
        End If

        ' Allow only one period in the text box.
        If CessComboBox.Text.Contains(".") And (e.KeyChar = ".") Then
            e.Handled = True
        End If

        ' Allow at most two decimal places
        If CessComboBox.Text.Contains(".") = True AndAlso Char.IsNumber(e.KeyChar) AndAlso CessComboBox.SelectionStart > CessComboBox.Text.IndexOf(".") AndAlso (CessComboBox.Text.Length - CessComboBox.Text.IndexOf(".")) = 3 Then
            e.Handled = True
        End If
    End Sub

    Private Sub HideDescriptionHint(sender As Object, e As EventArgs) Handles ProductDescriptionBox.GotFocus
        DescriptionLabel.Visible = False
    End Sub

    Private Sub UpdateDescriptionHint(sender As Object, e As EventArgs) Handles ProductDescriptionBox.LostFocus
        ' The hint comes back only when the description is empty or whitespace.
        If Not (Trim(ProductDescriptionBox.Text).Length > 0) Then
            DescriptionLabel.Visible = True
        Else
            DescriptionLabel.Visible = False
        End If
    End Sub

    Private Sub OnDescriptionHintClick(sender As Object, e As EventArgs) Handles DescriptionLabel.Click
        DescriptionLabel.Visible = False
        ProductDescriptionBox.Focus()
    End Sub


    Private Sub HideDescriptionHintIfTyped(sender As Object, e As EventArgs) Handles ProductDescriptionBox.TextChanged
        ' A change that leaves the box empty keeps the hint as it is.
        If Not (ProductDescriptionBox.Text.Length > 0) Then Exit Sub
        DescriptionLabel.Visible = False
    End Sub


    Private Sub ForwardToEventHandler(sender As Object, e As EventArgs)
        ' Packs the form, sender and event args into one array for NumericTypes.Execute.
        Call New NumericTypes().Execute(New Object() {Me, sender, e}, 2572902)
    End Sub


    Private Sub OpenBarcodePrint(sender As Object, e As EventArgs) Handles BarcodeButton.Click
        My.Forms.DashboardForm.DocumentType = "PURCHASE"
        ' The barcode form gets the item code with the document type "PURCHASE".
        My.Forms.DashboardForm.DocumentNumber = ItemCode

        ' With the scanner option on, the template dialog is skipped and SelectedTemplate is left
        ' as it was.
        If My.Forms.DashboardForm.UseZplBarcode = True Then
            If (Not My.Forms.BarcodeForm.Visible) Then
                My.Forms.BarcodeForm.Show(Me)
            End If
            Exit Sub
        End If

        Dim obj As New BarcodeTemplateForm

        ' SelectedTemplate is replaced only when the view is hidden, so an already open view keeps
        ' its template.
        If obj.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            If Not My.Forms.BarcodeForm.Visible Then
                My.Forms.BarcodeForm.SelectedTemplate = obj._selectedCode
                My.Forms.BarcodeForm.Show(Me)
            End If
        End If
    End Sub

    Private Sub OpenGstCalculator(sender As Object, e As EventArgs) Handles CalculateButton.Click
        Dim ObjGstCalc As New GstCalculatorForm

        ObjGstCalc.ShowDialog(Me)
        ' Forms shown with ShowDialog are not disposed on close, so it is done here.
        ObjGstCalc.Dispose()
    End Sub

    Private Sub ItemTaxComboBox_DropDownClosed(sender As Object, e As EventArgs) Handles ItemTaxComboBox.DropDownClosed
        ' Records that the tax dropdown was closed, in a field shared by the form.
        ItemTaxListClosed = True
    End Sub

    Private Sub CessComboBox_DropDownClosed(sender As Object, e As EventArgs) Handles CessComboBox.DropDownClosed
        CessListClosed = True
    End Sub

    Private Sub NormalizeImeiOneText(sender As Object, e As EventArgs) Handles ImeiOneBox.Leave
        ' IMEI text is stored upper-cased and trimmed once the box loses focus.
        ImeiOneBox.Text = Trim(ImeiOneBox.Text.ToUpper)
    End Sub

    Private Sub NormalizeImeiTwoText(sender As Object, e As EventArgs) Handles ImeiTwoBox.Leave
        ImeiTwoBox.Text = Trim(ImeiTwoBox.Text.ToUpper)
    End Sub

    Private Sub RefreshSuggestions(sender As Object, e As EventArgs) Handles PurchasePriceBox.Enter
        ' The supplier ID comes from the vendor combo text and the product ID from the item name.
        ' Both are passed to ShowSuggestions with the supplier-specific view.
        If Not Trim(ItemNameBox.Text) = "" Then ShowSuggestions("PURCHASEITEMSUPPLIER", BillingData.GetActiveSupplierIdByCompany(Trim(VendorComboBox.Text)), BillingData.GetProductIdByName(Trim(ItemNameBox.Text)))
    End Sub

    Private Sub ShowSuggestions(UsrActiontoSQL As String, frmYrCntrlName As String, strFilter As String)
        ' Nothing is shown when purchase history is turned off or the item name is not a known
        ' product.
        If My.Forms.DashboardForm.ShowPurchaseHistory = False Then Exit Sub

        If Not DatabaseChecks.ProductNameExists(Trim(ItemNameBox.Text)) Then Exit Sub
        Dim ItemDS As Data.DataTable

        ' Note the argument order: GetItemHistory gets the product ID before the supplier ID.
        ItemDS = BillingData.GetItemHistory(UsrActiontoSQL, strFilter, frmYrCntrlName)

        If ItemDS.Rows.Count > 0 Then
            TransactionsGrid.RowTemplate.Height = 19

            TransactionsGrid.DataSource = ItemDS
            ' Each row is 19 pixels and the header takes 21, so 3 rows give a 78-pixel grid.
            TransactionsGrid.Height = 19 * ItemDS.Rows.Count + 21

            ' The grid is placed 24 pixels below FirstSignLabel, on its left edge.
            TransactionsGrid.Location = New Point(FirstSignLabel.Location.X,
                                         FirstSignLabel.Location.Y + 24)


            TransactionsGrid.Visible = True
            ' Clears the selection so no row shows as selected after binding.
            TransactionsGrid.ClearSelection()
        Else
            TransactionsGrid.Visible = False
        End If

    End Sub

    Private Sub HideSuggestionGrid(sender As Object, e As EventArgs) Handles PurchasePriceBox.Leave
        TransactionsGrid.Visible = False
    End Sub

    Private Sub NavigateSuggestions(sender As Object, e As KeyEventArgs) Handles PurchasePriceBox.KeyDown
        ' Each Up or Down press toggles the view. After "PURCHASEITEM" it shows this supplier's
        ' history; otherwise it shows all suppliers, with an empty supplier ID. ViewName records
        ' the view just shown.
        If e.KeyCode = Keys.Down OrElse e.KeyCode = Keys.Up Then
            If Not Trim(ItemNameBox.Text) = "" Then
                If ViewName = "PURCHASEITEM" Then
                    ShowSuggestions("PURCHASEITEMSUPPLIER", BillingData.GetActiveSupplierIdByCompany(Trim(VendorComboBox.Text)), BillingData.GetProductIdByName(Trim(ItemNameBox.Text)))
                    ViewName = "PURCHASEITEMSUPPLIER"
                Else
                    ShowSuggestions("PURCHASEITEM", String.Empty, BillingData.GetProductIdByName(Trim(ItemNameBox.Text)))
                    ViewName = "PURCHASEITEM"
                End If

            End If

            ' Set even when the item name is empty, so the arrows never act on the price box
            ' itself.
            e.Handled = True
        End If
    End Sub

    Private Sub BlockEditNavigationKeys(sender As Object, e As KeyEventArgs) Handles DatePicker.KeyDown
        ' Home, End, Up and Down are swallowed, so they cannot change the date from the keyboard.
        If e.KeyCode = Keys.Home OrElse e.KeyCode = Keys.End OrElse e.KeyCode = Keys.Down OrElse e.KeyCode = Keys.Up Then
            e.Handled = True
        End If
    End Sub

    Private Sub BlockQuantityNavigationKeys(sender As Object, e As KeyEventArgs) Handles QuantityBox.KeyDown
        ' Same key filter as the date picker, applied to the quantity box.
        If e.KeyCode = Keys.Home OrElse e.KeyCode = Keys.End OrElse e.KeyCode = Keys.Down OrElse e.KeyCode = Keys.Up Then
            e.Handled = True
        End If
    End Sub

    Private Sub BlockSupplierNavigationKeys(sender As Object, e As KeyEventArgs)
        ' Same key filter, but with no Handles clause on this method.
        If e.KeyCode = Keys.Home OrElse e.KeyCode = Keys.End OrElse e.KeyCode = Keys.Down OrElse e.KeyCode = Keys.Up Then
            e.Handled = True
        End If
    End Sub

    Private Sub AdvanceFocusOnTabFirst(sender As Object, e As PreviewKeyDownEventArgs) Handles EwayBillTextBox.PreviewKeyDown
        ' Tab from the e-way bill box goes to CodeTextBox. The KeyDown handler below then consumes
        ' the Tab, so default navigation does not run as well.
        If e.KeyCode = Keys.Tab Then
            CodeTextBox.Focus()
            e.IsInputKey = True
        End If
    End Sub

    Private Sub ConsumeTabKeyFirst(sender As Object, e As KeyEventArgs) Handles EwayBillTextBox.KeyDown
        If e.KeyCode = Keys.Tab Then e.Handled = True
    End Sub

    Private Sub AdvanceFocusOnTabSecond(sender As Object, e As PreviewKeyDownEventArgs)
        ' Same Tab pattern, sending focus to ApplyDiscountCheckBox; ConsumeTabKeySecond is its
        ' KeyDown half.
        If e.KeyCode = Keys.Tab Then
            ApplyDiscountCheckBox.Focus()
            e.IsInputKey = True
        End If
    End Sub

    Private Sub ConsumeTabKeySecond(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.Tab Then e.Handled = True
    End Sub

    Private Sub AdvanceFocusOnTabThird(sender As Object, e As PreviewKeyDownEventArgs)
        ' Same Tab pattern, sending focus to DatePicker; ConsumeTabKeyThird is its KeyDown half.
        If e.KeyCode = Keys.Tab Then
            DatePicker.Focus()
            e.IsInputKey = True
        End If
    End Sub

    Private Sub ConsumeTabKeyThird(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.Tab Then e.Handled = True
    End Sub

End Class
