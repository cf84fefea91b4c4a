' Handles item entry on a delivery note: it finds and loads products into the item box, switches
' between base and second-unit pricing, shows past sale prices for an item, spreads one discount
' across every row of _itemsTable, and reloads a saved invoice with its line rows. Tab navigation
' is rerouted in pairs: a PreviewKeyDown handler marks Tab as an input key and moves focus, and a
' matching KeyDown handler swallows the Tab. Modal dialogs exchange values through DashboardForm's
' DocumentType and DocumentNumber properties, which act as a shared mailbox. Discounting,
' discount-amount edits and invoice loading all finish with ApplyTaxColumns, so it runs after the
' row values change.
Imports System.Data.SqlServerCe

Partial Public Class DeliveryNoteForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set from the invoice's DocTaxMethod column in LoadInvoice. If that column is null, it keeps
    ''' its previous value, which is 0 for a new form.
    ''' </summary>
    Private _taxMethod As Integer

    ''' <summary>
    ''' Runs only when _isEditing is False. The search text is committed before focus moves, so the
    ''' product is already loaded when UnitComboBox gets focus. Setting IsInputKey keeps Tab from
    ''' taking its default focus route.
    ''' </summary>
    Private Sub HandleItemSearchPreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles ItemTextBox.PreviewKeyDown
        If _isEditing = False Then
            If e.KeyData = Keys.Tab Then
                CommitSearchText()
                UnitComboBox.Focus()
                HideSuggestions()
                e.IsInputKey = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Does nothing while the form is closing or the box is empty. Text that matches no product is
    ''' still reformatted but loads nothing.
    ''' </summary>
    Private Sub CommitSearchText()

        If Not _isClosing = True Then
            If ItemTextBox.Text <> "" Then
                ' The box is overwritten with the reformatted, trimmed text before the lookup, so
                ' the existence check and the load both use the reformatted name.
                ItemTextBox.Text = AppUtilities.ToTitleCase(Trim(ItemTextBox.Text))
                If DatabaseChecks.ProductNameExists(Trim(ItemTextBox.Text)) Then
                    LoadProductByName(Trim(ItemTextBox.Text))
                End If
            End If
        End If

    End Sub

    Private Sub OnAddProductClicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ItemAddButton2.Click
        OpenProductDialog()
    End Sub

    ''' <summary>
    ''' DocumentType and DocumentNumber are primed before ProductEntryForm opens. If that dialog
    ''' leaves DocumentType as "Product Added", DocumentNumber holds the new product's name, which
    ''' is copied into the item box. Both values are then cleared so a later dialog does not read
    ''' them again.
    ''' </summary>
    Private Sub OpenProductDialog()
        My.Forms.DashboardForm.DocumentType = "Product"
        My.Forms.DashboardForm.DocumentNumber = ""
        Dim pro As New ProductEntryForm
        pro.ShowDialog()

        If My.Forms.DashboardForm.DocumentType = "Product Added" Then
            ItemTextBox.Text = My.Forms.DashboardForm.DocumentNumber
            My.Forms.DashboardForm.DocumentNumber = String.Empty
            My.Forms.DashboardForm.DocumentType = String.Empty
        End If

        ' Runs whether or not a product was added. The item map is cleared and rebuilt so a newly
        ' added product is included. The text is held in a and written back, so LoadProductByName
        ' gets the name that was in the box before LoadActiveItems ran.
        If DatabaseChecks.ProductNameExists(ItemTextBox.Text) Then
            Dim a As String = ItemTextBox.Text
            _itemCodeMap.Clear()
            LoadActiveItems()
            ItemTextBox.Text = a
            LoadProductByName(ItemTextBox.Text)
        Else
            ' A name that matches no product is cleared so nothing unknown is left in the box.
            ItemTextBox.Text = ""
            ItemTextBox.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Allows digits, control keys such as Backspace, and one dot. A digit is blocked only when the
    ''' caret is after the dot and two decimals already exist.
    ''' </summary>
    Private Sub ValidateNumericKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ItemTaxComboBox.KeyPress

        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso CStr(e.KeyChar) <> "." Then
            e.Handled = True
        End If
        'Should not allow second "."

        If ItemTaxComboBox.Text.Contains(".") And CStr(e.KeyChar) = "." Then
            e.Handled = True
        End If
        'Should not allow, digits after 2 decimal places

        If (ItemTaxComboBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso ItemTaxComboBox.SelectionStart > ItemTaxComboBox.Text.IndexOf(".") AndAlso ItemTaxComboBox.Text.Length - ItemTaxComboBox.Text.IndexOf(".") = 3) Then
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Opens the GST calculator as a modal dialog owned by this form.
    ''' </summary>
    Private Sub CalcButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CalcButton.Click
        Dim enter = New GstCalculatorForm
        enter.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Records that the tax rate drop-down has closed. This handler never resets the flag.
    ''' </summary>
    Private Sub MarkItemTaxListClosed(sender As Object, e As EventArgs) Handles ItemTaxComboBox.DropDownClosed
        _itemTaxListClosed = True
    End Sub

    ''' <summary>
    ''' Records that the cess drop-down has closed. This handler never resets the flag.
    ''' </summary>
    Private Sub MarkCessListClosed(sender As Object, e As EventArgs) Handles CessComboBox.DropDownClosed
        _cessListClosed = True
    End Sub

    ''' <summary>
    ''' On entering the price box, shows this client's history for the item. The client id comes
    ''' from FindClientId using the client name and mobile number, and the product id comes from the
    ''' item name. _lastSearchSource is left unchanged here.
    ''' </summary>
    Private Sub OnSalePriceEnter(sender As Object, e As EventArgs) Handles SalePriceTextBox.Enter
        If Not Trim(ItemTextBox.Text) = "" Then
            ShowLookupResults("SALEITEMCLIENT", CStr(FindClientId(Trim(ClientComboBox.Text), Trim(MobileTextBox.Text))), BillingData.GetProductIdByName(Trim(ItemTextBox.Text)))
        End If
    End Sub

    ''' <summary>
    ''' The history grid is only visible while the price box has focus.
    ''' </summary>
    Private Sub OnSalePriceLeave(sender As Object, e As EventArgs) Handles SalePriceTextBox.Leave
        TransactionsGrid.Visible = False
    End Sub

    ''' <summary>
    ''' Runs only when DashboardForm.ShowItemHistory is set and the item name exists. Otherwise the
    ''' grid's visibility is left as it was. An empty result hides the grid.
    ''' </summary>
    Private Sub ShowLookupResults(ByVal tTableName As String, ByVal tClientName As String, ByVal tToCheck As String)
        If My.Forms.DashboardForm.ShowItemHistory AndAlso DatabaseChecks.ProductNameExists(Trim(ItemTextBox.Text)) Then
            Dim dtt As DataTable = BillingData.GetItemHistory(tTableName, tToCheck, tClientName)
            If dtt.Rows.Count > 0 Then
                TransactionsGrid.RowTemplate.Height = 19
                TransactionsGrid.DataSource = dtt
                ' The height fits all rows plus a header: 19 pixels per row plus 21. For example,
                ' 3 rows give 19 * 3 + 21 = 78 pixels. The grid is placed 24 pixels below
                ' SignOneLabel.
                TransactionsGrid.Height = (19 * dtt.Rows.Count) + 21
                TransactionsGrid.Location = New Point(SignOneLabel.Location.X, SignOneLabel.Location.Y + 24)
                TransactionsGrid.Visible = True
                ' Clears the selection so no history row appears selected after binding.
                TransactionsGrid.ClearSelection()
            Else
                TransactionsGrid.Visible = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Up and Down toggle between client-specific history ("SALEITEMCLIENT") and history for all
    ''' clients, which passes an empty client. _lastSearchSource records which view is showing. Any
    ''' value other than "SALEITEM", including the state after OnSalePriceEnter, makes the next
    ''' press show the all-clients view.
    ''' </summary>
    Private Sub OnSalePriceKeyDown(sender As Object, e As KeyEventArgs) Handles SalePriceTextBox.KeyDown
        If e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up Then
            If Not Trim(ItemTextBox.Text) = "" Then
                If _lastSearchSource = "SALEITEM" Then
                    ShowLookupResults("SALEITEMCLIENT", CStr(FindClientId(Trim(ClientComboBox.Text), Trim(MobileTextBox.Text))), BillingData.GetProductIdByName(Trim(ItemTextBox.Text)))
                    _lastSearchSource = "SALEITEMCLIENT"
                Else
                    ShowLookupResults("SALEITEM", String.Empty, BillingData.GetProductIdByName(Trim(ItemTextBox.Text)))
                    _lastSearchSource = "SALEITEM"
                End If
            End If
            ' Marked handled even when the item box is empty, so the arrows never act as normal
            ' keys in the price box.
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Pairs with FocusCodeOnGstinTab and swallows the Tab that the preview handler has turned into
    ''' an input key.
    ''' </summary>
    Private Sub SuppressTabKeyDownGstin(sender As Object, e As KeyEventArgs) Handles ClientGstinTextBox.KeyDown
        If e.KeyCode = Keys.Tab Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Sends Tab from the GSTIN box to CodeTextBox instead of the next control in the designer's
    ''' tab order.
    ''' </summary>
    Private Sub FocusCodeOnGstinTab(sender As Object, e As PreviewKeyDownEventArgs) Handles ClientGstinTextBox.PreviewKeyDown
        If e.KeyCode = Keys.Tab Then
            CodeTextBox.Focus()
            e.IsInputKey = True
        End If
    End Sub

    ''' <summary>
    ''' Starts keyboard entry at the date whenever the form is first shown.
    ''' </summary>
    Private Sub FocusDateOnShown(sender As Object, e As EventArgs) Handles Me.Shown
        DatePicker.Focus()
    End Sub

    ''' <summary>
    ''' Tab on AddButton goes to ApplyDiscountCheckBox. SuppressTabKeyDownAdd swallows the key
    ''' afterwards.
    ''' </summary>
    Private Sub FocusApplyDiscountOnAddTab(sender As Object, e As PreviewKeyDownEventArgs) Handles AddButton.PreviewKeyDown
        If e.KeyCode = Keys.Tab Then
            ApplyDiscountCheckBox.Focus()
            e.IsInputKey = True
        End If
    End Sub

    ''' <summary>
    ''' Swallows the Tab that FocusApplyDiscountOnAddTab has already acted on.
    ''' </summary>
    Private Sub SuppressTabKeyDownAdd(sender As Object, e As KeyEventArgs) Handles AddButton.KeyDown
        If e.KeyCode = Keys.Tab Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Tab from the remarks box moves to PrintButton. SuppressTabKeyDownRemarks swallows the key.
    ''' </summary>
    Private Sub FocusPrintOnRemarksTab(sender As Object, e As PreviewKeyDownEventArgs) Handles RemarksTextBox.PreviewKeyDown
        If e.KeyCode = Keys.Tab Then
            PrintButton.Focus()
            e.IsInputKey = True
        End If
    End Sub

    ''' <summary>
    ''' Swallows the Tab that FocusPrintOnRemarksTab has already acted on.
    ''' </summary>
    Private Sub SuppressTabKeyDownRemarks(sender As Object, e As KeyEventArgs) Handles RemarksTextBox.KeyDown
        If e.KeyCode = Keys.Tab Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Tab from SaveButton wraps focus back to the date, closing the keyboard loop that starts in
    ''' FocusDateOnShown.
    ''' </summary>
    Private Sub FocusDateOnSaveTab(sender As Object, e As PreviewKeyDownEventArgs) Handles SaveButton.PreviewKeyDown
        If e.KeyCode = Keys.Tab Then
            DatePicker.Focus()
            e.IsInputKey = True
        End If
    End Sub

    ''' <summary>
    ''' Swallows the Tab that FocusDateOnSaveTab has already acted on.
    ''' </summary>
    Private Sub SuppressTabKeyDownSave(sender As Object, e As KeyEventArgs) Handles SaveButton.KeyDown
        If e.KeyCode = Keys.Tab Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' The reroute to CodeTextBox applies only when the first invoice type is selected. For other
    ''' types, Tab follows the normal order, and SuppressTabKeyDownState also lets it through.
    ''' </summary>
    Private Sub FocusCodeOnStateTab(sender As Object, e As PreviewKeyDownEventArgs) Handles StateComboBox.PreviewKeyDown
        If TypeComboBox.SelectedIndex = 0 Then
            If e.KeyCode = Keys.Tab Then
                CodeTextBox.Focus()
                e.IsInputKey = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Uses the same type check as FocusCodeOnStateTab, so Tab is swallowed only when that handler
    ''' has moved focus.
    ''' </summary>
    Private Sub SuppressTabKeyDownState(sender As Object, e As KeyEventArgs) Handles StateComboBox.KeyDown
        If TypeComboBox.SelectedIndex = 0 Then
            If e.KeyCode = Keys.Tab Then
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Marks Home, End, Up and Down as handled so the picker does not act on them.
    ''' </summary>
    Private Sub SuppressNavigationKeys(sender As Object, e As KeyEventArgs) Handles DatePicker.KeyDown
        If e.KeyCode = Keys.Home Or e.KeyCode = Keys.End Or e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Same key filter as SuppressNavigationKeys, applied to ValidTillPicker.
    ''' </summary>
    Private Sub SuppressListNavigationKeys(sender As Object, e As KeyEventArgs) Handles ValidTillPicker.KeyDown
        If e.KeyCode = Keys.Home Or e.KeyCode = Keys.End Or e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Focused means the user is typing an amount, so the percent box is cleared and only one form
    ''' of discount stays filled. Text set by code while the box is not focused keeps the percent
    ''' box.
    ''' </summary>
    Private Sub OnDiscountChanged(sender As Object, e As EventArgs) Handles DiscountAllAmountTextBox.TextChanged
        If DiscountAllAmountTextBox.Focused Then
            DiscountAllTextBox.Text = ""
        End If

        ' Recalculation is skipped while there is no positive item total.
        If ItemsTotal > 0 Then
            ApplyTaxColumns()
        End If
    End Sub

    ''' <summary>
    ''' Same digit, single-dot and two-decimal rule as ValidateNumericKeyPress, applied to the
    ''' overall discount amount.
    ''' </summary>
    Private Sub ValidateDiscountKeyPress(sender As Object, e As KeyPressEventArgs) Handles DiscountAllAmountTextBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso CStr(e.KeyChar) <> "." Then
            e.Handled = True
        End If

        'Should not allow second "."
        If DiscountAllAmountTextBox.Text.Contains(".") And CStr(e.KeyChar) = "." Then
            e.Handled = True
        End If

        'Should not allow, digits after 2 decimal places
        If (DiscountAllAmountTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso DiscountAllAmountTextBox.SelectionStart > DiscountAllAmountTextBox.Text.IndexOf(".") AndAlso DiscountAllAmountTextBox.Text.Length - DiscountAllAmountTextBox.Text.IndexOf(".") = 3) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Only acts when Defaults.ShowLogo is set. Index 0 is the base unit and index 1 is the second
    ''' unit. Any other index does nothing.
    ''' </summary>
    Private Sub OnUnitChanged(sender As Object, e As EventArgs) Handles UnitComboBox.SelectedIndexChanged
        If Defaults.ShowLogo Then
            Select Case UnitComboBox.SelectedIndex
                Case 0
                    ' Restores the values saved on the first switch to the second unit. If nothing
                    ' was saved, selecting index 0 changes nothing.
                    If _isBaseSaved Then
                        SalePriceTextBox.Text = _basePrice
                        MrpTextBox2.Text = _baseUnit
                        ' _connection is opened only around the ShowProductStockInfo call and
                        ' closed straight after it.
                        _connection.Open()
                        ShowProductStockInfo(BillingData.GetProductIdByName(Trim(ItemTextBox.Text)), "PRODUCT MASTER", String.Empty, MrpTextBox2.Text, _barcodeText, Trim(UnitComboBox.Text), Val("1"))
                        _connection.Close()
                    End If
                Case 1
                    ' The base price and MRP are captured only once. Switching 0, 1, 0, 1
                    ' therefore converts from the original base values each time, not from an
                    ' already converted price.
                    If Not _isBaseSaved Then
                        _basePrice = Val(Trim(SalePriceTextBox.Text))
                        _baseUnit = Trim(MrpTextBox2.Text)
                        _isBaseSaved = True
                    End If
                    ' The returned array is used by position: 0 is the sale price, 1 is the MRP, 2
                    ' is the amount passed to ShowProductStockInfo, and 3 is the quantity passed
                    ' to it.
                    Dim hhh = AppUtilities.CalculateSecondUnitPrice(_gstMode, Trim(ItemTextBox.Text), 1, Trim(SalePriceTextBox.Text))
                    SalePriceTextBox.Text = hhh(0)
                    MrpTextBox2.Text = hhh(1)
                    If MrpTextBox2.Text <> String.Empty Then
                        ' A whole-number MRP is shown without decimals. For example, "25.00"
                        ' becomes "25", because Val gives 25 and CInt gives 25. "25.5" is left
                        ' unchanged.
                        If Val(MrpTextBox2.Text) = CInt(Val(MrpTextBox2.Text)) Then
                            MrpTextBox2.Text = CInt(Val(MrpTextBox2.Text))
                        End If
                    End If

                    Dim UIUn As String = hhh(3)
                    ' An empty, zero or negative quantity falls back to 1 before it is handed to
                    ' ShowProductStockInfo.
                    If UIUn = String.Empty Or Val(UIUn) <= 0 Then
                        UIUn = "1"
                    End If
                    Dim UIAmt As String = hhh(2)
                    _connection.Open()
                    ShowProductStockInfo(BillingData.GetProductIdByName(Trim(ItemTextBox.Text)), "PRODUCT MASTER", String.Empty, MrpTextBox2.Text, UIAmt, Trim(UnitComboBox.Text), Val(UIUn))
                    _connection.Close()
            End Select
        End If
    End Sub

    Private Sub ValidateMrpKeyPress(sender As Object, e As KeyPressEventArgs) Handles MrpTextBox2.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso CStr(e.KeyChar) <> "." Then
            e.Handled = True
        End If
        'Should not allow second "."

        If MrpTextBox2.Text.Contains(".") And CStr(e.KeyChar) = "." Then
            e.Handled = True
        End If
        'Should not allow, digits after 2 decimal places

        If (MrpTextBox2.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) AndAlso MrpTextBox2.SelectionStart > MrpTextBox2.Text.IndexOf(".") AndAlso MrpTextBox2.Text.Length - MrpTextBox2.Text.IndexOf(".") = 3) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Right-click shows the row menu only when the items table has rows. The point is the screen
    ''' mouse position minus the form's location, shifted by -5 and -23. For example, mouse (400,
    ''' 300) with the form at (100, 50) gives (295, 227).
    ''' </summary>
    Private Sub ShowItemsContextMenu(sender As Object, e As MouseEventArgs) Handles FirstGrid.MouseDown
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Right
                If _itemsTable.Rows.Count > 0 Then
                    Dim daX As Integer = Control.MousePosition.X - Me.Location.X - 5
                    Dim daY As Integer = (Control.MousePosition.Y - Me.Location.Y) - 23
                    Dim MyPos As New Point(daX, daY)
                    RowContextMenu.Show(Me, MyPos)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' The dialog receives GrandTotal in mamt. After OK, a non-empty value is applied as a percent
    ''' or an amount according to _selectedType. Any other type applies nothing.
    ''' </summary>
    Private Sub OnBulkDiscountClicked(sender As Object, e As EventArgs) Handles ItemwiseDiscountMenuItem2.Click
        If _itemsTable.Rows.Count > 0 Then
            Dim dcrssreport As New DiscountDialog
            dcrssreport.mamt = GrandTotal
            If dcrssreport.ShowDialog(Me) = DialogResult.OK Then
                If Not dcrssreport._selectedValue = String.Empty And dcrssreport._selectedType = "Percent" Then
                    ApplyDiscountToItems("PERCENT", dcrssreport._selectedValue)
                End If
                If Not dcrssreport._selectedValue = String.Empty And dcrssreport._selectedType = "Amount" Then
                    ApplyDiscountToItems("AMOUNT", dcrssreport._selectedValue)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rewrites DiscountPercent and TotalPrice for every row in _itemsTable. The rows are addressed
    ''' by a counter kept in step with the For Each, so both walk the rows in the same order.
    ''' </summary>
    Private Sub ApplyDiscountToItems(ByVal tDisType As String, ByVal tDisAmount As String)
        If tDisType = "PERCENT" Then
            If ItemsTotal > 0 Then
                Dim TakeTempPercent As String = Trim(tDisAmount)

                ' Pads a leading dot, so ".5" becomes "0.5" before it is stored in the rows.
                If TakeTempPercent.StartsWith(".") Then
                    TakeTempPercent = "0" & Trim(tDisAmount)
                End If

                Dim i1 As Integer = 0
                Dim TakeUIQty As String = String.Empty
                Dim TakeSalePrice As String = String.Empty
                Dim t6 As String = String.Empty

                For Each row As DataRow In _itemsTable.Rows
                    TakeUIQty = Val(row("UIQty").ToString())
                    TakeSalePrice = Val(row("SalePrice").ToString())
                    Dim tamt As Decimal = 0
                    Dim p As Decimal = 0
                    ' Rows with zero or negative UIQty get a total of 0 but still receive the
                    ' discount percent.
                    If Val(TakeUIQty) <= 0 Then
                        t6 = AppUtilities.FormatAmount(tamt)
                    Else
                        ' Example: UIQty 3, SalePrice 40 and 10% give 120 - 12 = 108.00. The
                        ' result is rounded to 2 decimals before formatting.
                        tamt = Val(TakeUIQty) * Val(TakeSalePrice)
                        Dim discountamount As Decimal = 0
                        If Val(TakeTempPercent) > 0 Then
                            discountamount = tamt * Val(TakeTempPercent) / 100
                        End If
                        tamt = tamt - discountamount
                        p = tamt
                        t6 = AppUtilities.FormatAmount(Math.Round(p, 2))
                    End If

                    _itemsTable.Rows(i1).Item("DiscountPercent") = TakeTempPercent
                    _itemsTable.Rows(i1).Item("TotalPrice") = t6
                    i1 = i1 + 1
                Next

                i1 = 0

                FirstGrid.Refresh()
                ApplyTaxColumns()
            End If
        End If

        If tDisType = "AMOUNT" Then
            ' The non-zero check guards the division by ItemsTotal below.
            If Not ItemsTotal = 0 Then
                Dim i1 As Integer = 0
                Dim TakeUIQty As String = String.Empty
                Dim TakeSalePrice As String = String.Empty
                Dim t6 As String = String.Empty

                ' The first pass resets every row to its undiscounted total with a 0 percent.
                ' ApplyTaxColumns then runs before ItemsTotal is read, so the percent is computed
                ' after the reset.
                For Each row As DataRow In _itemsTable.Rows
                    TakeUIQty = Val(row("UIQty").ToString())
                    TakeSalePrice = Val(row("SalePrice").ToString())
                    Dim tamt As Decimal = 0
                    Dim p As Decimal = 0
                    If Val(TakeUIQty) <= 0 Then
                        t6 = AppUtilities.FormatAmount(tamt)
                    Else
                        tamt = Val(TakeUIQty) * Val(TakeSalePrice)
                        Dim discountamount As Decimal = 0
                        tamt = tamt - discountamount
                        p = tamt
                        t6 = AppUtilities.FormatAmount(Math.Round(p, 2))
                    End If

                    _itemsTable.Rows(i1).Item("DiscountPercent") = 0
                    _itemsTable.Rows(i1).Item("TotalPrice") = t6
                    i1 = i1 + 1
                Next

                i1 = 0

                FirstGrid.Refresh()
                ApplyTaxColumns()
                Dim tPercent As Decimal = 0
                ' The amount becomes a percent of ItemsTotal, rounded to 2 decimals. For example,
                ' 50 off 400 gives 12.5%. Because of the rounding, 100 off 300 gives 33.33%, which
                ' removes 99.99 in total.
                tPercent = Math.Round((CDbl(tDisAmount) / ItemsTotal * 100), 2)
                ' A percent outside 0 to 100, for example from an amount above the total, leaves
                ' the rows at their reset, undiscounted values.
                If tPercent >= 0 AndAlso tPercent <= 100 Then
                    i1 = 0
                    ' The second pass applies the derived percent per row, exactly as the PERCENT
                    ' branch does.
                    For Each row As DataRow In _itemsTable.Rows
                        TakeUIQty = Val(row("UIQty").ToString())
                        TakeSalePrice = Val(row("SalePrice").ToString())
                        Dim tamt As Decimal = 0
                        Dim p As Decimal = 0
                        If Val(TakeUIQty) <= 0 Then
                            t6 = AppUtilities.FormatAmount(tamt)
                        Else
                            tamt = Val(TakeUIQty) * Val(TakeSalePrice)
                            Dim discountamount As Decimal = 0
                            If Val(tPercent) > 0 Then
                                discountamount = tamt * Val(tPercent) / 100
                            End If
                            tamt = tamt - discountamount
                            p = tamt
                            t6 = AppUtilities.FormatAmount(Math.Round(p, 2))
                        End If

                        _itemsTable.Rows(i1).Item("DiscountPercent") = tPercent
                        _itemsTable.Rows(i1).Item("TotalPrice") = t6
                        i1 = i1 + 1
                    Next

                    i1 = 0
                    FirstGrid.Refresh()
                    ApplyTaxColumns()
                End If
            End If
        End If
    End Sub

    Private Sub OnItemSearchClicked(sender As Object, e As EventArgs) Handles ItemSearchButton.Click
        OpenProductSelector()
    End Sub

    ''' <summary>
    ''' Only an OK result with a non-empty _selectedItemId loads anything. OK with an empty id does
    ''' nothing, and any other result puts focus back on the item box.
    ''' </summary>
    Private Sub OpenProductSelector()
        Dim empf As New ProductSearchForm
        If empf.ShowDialog(Me) = DialogResult.OK Then
            If Not empf._selectedItemId = String.Empty Then
                ' The search handlers are detached while the text is set and the product is
                ' loaded, so these programmatic changes do not trigger search key, leave or
                ' text-change logic. They are reattached afterwards.
                RemoveHandler ItemTextBox.KeyDown, AddressOf OnSearchKeyDown
                RemoveHandler ItemTextBox.Leave, AddressOf OnProductSearchLeave
                RemoveHandler ItemTextBox.TextChanged, AddressOf OnProductSearchTextChanged
                ItemTextBox.Text = empf._selectedItemId

                LoadProductByName(empf._selectedItemId)
                AddHandler ItemTextBox.KeyDown, AddressOf OnSearchKeyDown
                AddHandler ItemTextBox.Leave, AddressOf OnProductSearchLeave
                AddHandler ItemTextBox.TextChanged, AddressOf OnProductSearchTextChanged
            End If
        Else
            ItemTextBox.Focus()
        End If
    End Sub

    ''' <summary>
    ''' An empty id shows an error and closes the form. Otherwise the header row fills the controls,
    ''' and each column is applied only when it is not null. The line rows are then appended to
    ''' _itemsTable, bound to FirstGrid and recalculated.
    ''' </summary>
    Private Sub LoadInvoice(ByVal TakeId As String)

        If TakeId = "" Then
            MessageBox.Show("Invalid Input Received!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
        Else
            _connection.Open()
            Dim check As String = String.Empty
            Dim FromStateName As String = String.Empty
            Dim QuotationId As String = String.Empty
            Dim query As String = "Select * from SaleInvoices where Id = @Id"
            Dim cmd As New SqlCeCommand(query, _connection)
            cmd.Parameters.AddWithValue("Id", TakeId)
            Dim rdr As SqlCeDataReader
            rdr = cmd.ExecuteReader()
            If rdr.Read Then
                If Not rdr("InvoiceType") Is DBNull.Value Then
                    ' Locked once loaded, so a saved invoice keeps its type.
                    TypeComboBox.SelectedIndex = TypeComboBox.FindStringExact(rdr("InvoiceType"))
                    TypeComboBox.Enabled = False
                End If

                'Default Client
                If Not rdr("MobileNo") Is DBNull.Value Then
                    MobileTextBox.Text = rdr("MobileNo").ToString
                End If

                ' A non-null AccountId marks an account client, shown through ClientRadio and
                ' ClientComboBox. Without it, the name goes into the free-text ClientTextBox.
                If Not rdr("AccountId") Is DBNull.Value Then
                    ClientRadio.Checked = True
                    If Not rdr("ClientName") Is DBNull.Value Then
                        ' ClientChanged is detached while the saved name is written, so selecting
                        ' the client does not run that handler's logic during the load.
                        RemoveHandler ClientComboBox.SelectedIndexChanged, AddressOf ClientChanged
                        ClientComboBox.Text = rdr("ClientName").ToString
                        AddHandler ClientComboBox.SelectedIndexChanged, AddressOf ClientChanged
                        Dim entname = rdr("ClientName").ToString
                    End If
                Else
                    If Not rdr("ClientName") Is DBNull.Value Then
                        ClientTextBox.Text = rdr("ClientName").ToString
                        Dim entname = rdr("ClientName").ToString
                    End If
                End If

                If Not rdr("ClientState") Is DBNull.Value Then
                    StateComboBox.Text = rdr("ClientState").ToString
                End If

                If Not rdr("Address") Is DBNull.Value Then
                    AddressTextBox.Text = rdr("Address").ToString
                End If

                If Not rdr("ClientGSTIN") Is DBNull.Value Then
                    ClientGstinTextBox.Text = rdr("ClientGSTIN").ToString
                End If

                If Not rdr("DeliveryTerms") Is DBNull.Value Then
                    DeliveryTermsTextBox.Text = rdr("DeliveryTerms").ToString
                End If

                If Not rdr("Remarks") Is DBNull.Value Then
                    RemarksTextBox.Text = rdr("Remarks").ToString
                End If

                'Shipping
                If Not rdr("ShippingAmt") Is DBNull.Value Then
                    ShippingCheckBox.Checked = True
                    ShippingAmountTextBox.Text = rdr("ShippingAmt").ToString

                    If Not rdr("ShippingTaxRate") Is DBNull.Value Then
                        ShippingTaxComboBox.Text = rdr("ShippingTaxRate").ToString
                    End If
                End If

                'Discount Amount
                If Not rdr("DiscountAmt") Is DBNull.Value Then
                    ' The handler is detached so setting the saved amount neither clears the
                    ' percent box nor recalculates before the line rows below are added.
                    RemoveHandler DiscountAllAmountTextBox.TextChanged, AddressOf OnDiscountChanged
                    DiscountAllAmountTextBox.Text = rdr("DiscountAmt").ToString
                    AddHandler DiscountAllAmountTextBox.TextChanged, AddressOf OnDiscountChanged
                End If

                'DocRef
                If Not rdr("DocReference") Is DBNull.Value Then
                    ReferenceCheckBox.Checked = True
                    If Not rdr("DocReferenceNo") Is DBNull.Value Then
                        ReferenceTextBox.Text = rdr("DocReferenceNo").ToString
                    End If
                End If

                'Tax Method
                If Not rdr("DocTaxMethod") Is DBNull.Value Then
                    _taxMethod = CType(rdr("DocTaxMethod"), Integer)
                End If

                'Shipping CESS Rate
                If Not rdr("ShippingCessRate") Is DBNull.Value Then
                    _shippingCessRate = rdr("ShippingCessRate").ToString
                End If

                ' Falls back to Defaults.DefaultDiscount when no header row was read, or when the
                ' column was null or empty.
                If _shippingCessRate = String.Empty Or _shippingCessRate = "" Then
                    _shippingCessRate = Defaults.DefaultDiscount
                End If
            End If

            ' The reader is closed before the line query. _connection stays open until after the
            ' fill, although the fill uses its own connection built from _connectionString.
            rdr.Close()

            ' Deleted rows are skipped, and ordering by Id keeps the lines in their saved
            ' sequence.
            query = "SELECT * from SaleInvoiceParticulars where InvTranId = @Id and Deleted = 0 Order By Id ASC"

            Dim dt As New DataTable
            Using connection = New SqlCeConnection(_connectionString)
                Using command = New SqlCeCommand(query, connection)
                    command.Parameters.AddWithValue("@Id", TakeId)
                    Using adapter = New SqlCeDataAdapter(command)
                        adapter.Fill(dt)
                    End Using
                End Using
            End Using

            _connection.Close()

            Dim incrementnumber As Integer = 1

            Dim ProductId As String = String.Empty
            Dim ProductName As String = String.Empty
            Dim PUnit As String = String.Empty
            Dim tquantity As String = String.Empty
            Dim tamount As String = String.Empty
            Dim tdisper As String = String.Empty
            Dim taxamount As String = String.Empty
            Dim cgstrate As String = String.Empty
            Dim sgstrate As String = String.Empty
            Dim igstrate As String = String.Empty
            Dim items As String = String.Empty
            Dim mrp As String = String.Empty
            Dim tcess As String = String.Empty
            Dim t15 As String = String.Empty
            Dim tempx6 As String = String.Empty
            Dim tempx1 As String = String.Empty


            ' Every working variable is reset at the top of each row, so no value carries over
            ' from the previous line.
            For Each r As DataRow In dt.Rows
                ProductId = String.Empty
                ProductName = String.Empty
                PUnit = String.Empty
                tquantity = String.Empty
                tamount = String.Empty
                tdisper = String.Empty
                taxamount = String.Empty
                cgstrate = String.Empty
                sgstrate = String.Empty
                igstrate = String.Empty
                items = String.Empty
                mrp = String.Empty
                tcess = String.Empty
                t15 = String.Empty
                tempx6 = String.Empty
                tempx1 = String.Empty

                ProductId = r("ItemId").ToString()
                ProductName = r("ItemName").ToString()
                PUnit = r("Unit").ToString()
                tquantity = r("Qty").ToString()
                tamount = r("SalePrice").ToString()
                tdisper = r("Discount").ToString()
                taxamount = r("Amount").ToString()
                cgstrate = r("CGSTRate").ToString()
                sgstrate = r("SGSTRate").ToString()
                igstrate = r("IGSTRate").ToString()
                items = r("Description").ToString()
                mrp = r("MRP").ToString()
                tcess = r("CessRate").ToString()
                tempx6 = r("UIUoM").ToString()
                tempx1 = r("UIQty").ToString()

                ' A null or empty second unit falls back to the base unit, and a null or empty
                ' second quantity falls back to Qty, so those columns are never blank in the grid.
                If r("UIUoM") Is DBNull.Value Then
                    tempx6 = PUnit
                Else
                    If r("UIUoM").ToString() = "" Then
                        tempx6 = PUnit
                    End If
                End If

                If r("UIQty") Is DBNull.Value Then
                    tempx1 = tquantity
                Else
                    If r("UIQty").ToString() = "" Then
                        tempx1 = tquantity
                    End If
                End If

                ' Display text is the product name alone when there is no description. With a
                ' description, the name and description go on two lines when Defaults.ShowBarcode
                ' is set, or otherwise when IsPrintDescEnabled is true for this product.
                If items = "" Then
                    t15 = ProductName
                Else
                    If Defaults.ShowBarcode = True Then
                        t15 = ProductName & Environment.NewLine & items
                    Else
                        If AppUtilities.IsPrintDescEnabled(ProductId) = False Then
                            t15 = ProductName
                        Else
                            t15 = ProductName & Environment.NewLine & items
                        End If
                    End If
                End If

                ' The values must follow _itemsTable's column order. Rows are numbered from 1. Val
                ' turns an empty or non-numeric MRP into 0 before CDec.
                _itemsTable.Rows.Add(incrementnumber, CInt(ProductId), ProductName, PUnit, tquantity, CDec(tamount), taxamount, cgstrate, sgstrate, igstrate,
                                 tdisper, items, t15, CDec(Val(mrp)), tcess, tempx6, tempx1)

                incrementnumber = incrementnumber + 1
            Next

            FirstGrid.DataSource = _itemsTable
            FirstGrid.ClearSelection()
            ' Runs once, after every row is added and the grid is bound.
            ApplyTaxColumns()
        End If

    End Sub

    ''' <summary>
    ''' The area calculator link appears only for these exact unit codes. The comparison is
    ''' case-sensitive, so "sqft" hides the link.
    ''' </summary>
    Private Sub UpdateSquareUnitVisibility(sender As Object, e As EventArgs) Handles UnitComboBox.Leave
        If UnitComboBox.Text = "SQY" Or UnitComboBox.Text = "SQM" Or UnitComboBox.Text = "SQF" Or UnitComboBox.Text = "SQFT" Or UnitComboBox.Text = "SQ FT" Then
            LinkAreaCalculator.Visible = True
        Else
            LinkAreaCalculator.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Passes the item name in DocumentType and "Delivery Note" in DocumentNumber to
    ''' AreaCalculatorForm. This method does not clear those values afterwards.
    ''' </summary>
    Private Sub OnAreaCalculatorLinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkAreaCalculator.LinkClicked
        My.Forms.DashboardForm.DocumentType = Trim(ItemTextBox.Text)
        My.Forms.DashboardForm.DocumentNumber = "Delivery Note"
        Dim ent As New AreaCalculatorForm
        ent.ShowDialog(Me)
    End Sub

End Class
