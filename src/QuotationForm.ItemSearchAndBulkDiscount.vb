' Runs item entry and bulk discounts on the quotation form. Typing in ItemBox opens a suggestion
' list (ItemsList) built from VariableDList. Picking an entry copies it back, and CommitSearchText
' title-cases the text and loads the product when that name exists. The _isSaving flag is set just
' before focus moves into the list, so OnSearchLeave skips hiding the list for that one move. Tab
' handler pairs set IsInputKey in PreviewKeyDown and swallow Tab in KeyDown, so focus jumps to a
' chosen control. Discounts rewrite each dtItems row's DiscountPercent and TotalPrice, then call
' ApplyTaxModeColumns to recompute totals.
Imports System.Data.SqlServerCe
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraBars

Partial Public Class QuotationForm
    Inherits Form

    ''' <summary>
    ''' Copied from _pendingQuoteNo when the recurring-settings dialog returns OK.
    ''' </summary>
    Dim recurringQuoteNo As String
    Dim IsFirstLoad As Boolean
    ''' <summary>
    ''' While True, CommitSearchText does nothing, so leaving or tabbing out of ItemBox neither
    ''' title-cases the text nor loads a product.
    ''' </summary>
    Dim getGSTCker As Boolean
    ''' <summary>
    ''' While True, OnSearchTabPreview ignores Tab, so the search text is not committed on Tab.
    ''' </summary>
    Dim IsItemEd As Boolean
    ''' <summary>
    ''' Holds the status returned by RecurringSettingForm, which is passed on to
    ''' TvcEditShowDocumentStatusAction.
    ''' </summary>
    Dim strTemplateCode As String
    ''' <summary>
    ''' Becomes True when ItemTaxCombo's drop-down list closes.
    ''' </summary>
    Dim itemTaxListClosed As Boolean
    ''' <summary>
    ''' Becomes True when CessCombo's drop-down list closes.
    ''' </summary>
    Dim cessListClosed As Boolean
    ''' <summary>
    ''' Alternates between "SALEITEM" and "SALEITEMCLIENT" on each Up/Down press in SalePriceBox.
    ''' Its starting value matches neither, so the first press shows the all-client history.
    ''' </summary>
    Dim LastClientTable As String
    ''' <summary>
    ''' Set on the first switch to the second unit. After that, the base price and dimension
    ''' captured then are what index 0 restores.
    ''' </summary>
    Dim IsBasePriceSaved As Boolean
    Dim baseSalePrice As Decimal
    ''' <summary>
    ''' Passed as the unit name when the base unit (index 0) is restored in ProcessLineUpdate.
    ''' </summary>
    Dim quantunit As String

    ''' <summary>
    ''' Handles keys in ItemBox. Enter moves on, Tab jumps to the unit combo, and Down/PageDown or
    ''' Up/PageUp open or enter the suggestion list, selecting its first or last entry.
    ''' </summary>
    Private Sub OnSearchKeyDown(sender As Object, e As KeyEventArgs) Handles ItemBox.KeyDown
        ' SelectNextControl moves forward through tab-stop controls, including nested ones, and
        ' wraps at the end.
        If e.KeyCode = Keys.Enter OrElse e.KeyCode = Keys.Enter Then
            SelectNextControl(sender, True, True, True, True)
            e.Handled = True
        End If
        If e.KeyCode = Keys.Tab Then
            UnitOfMeasureCombo.Focus()
            HideSuggestions()
            e.Handled = True
            Exit Sub
        End If

        If e.KeyCode = Keys.PageDown OrElse e.KeyCode = Keys.Down Then
            ' If the list is already open, only the highlight moves to the top entry and focus
            ' enters the list.
            If ItemsList.Visible = True Then
                ItemsList.SelectedIndex = 0
                ' Tells OnSearchLeave that ItemBox is losing focus to the list, so it must not
                ' hide the suggestions this one time.
                _isSaving = True
                ItemsList.Focus()
                e.Handled = True
                Exit Sub
            End If
            ' The list is made visible only when VariableDList has entries. Focus and selection
            ' below still depend on ItemsList having rows.
            If VariableDList.Count > 0 Then
                ItemsList.Visible = True
            End If
            ItemsList.BeginUpdate()
            For Each KeyValuePair As KeyValuePair(Of String, String) In VariableDList
                ItemsList.Items.Add(KeyValuePair.Key)
            Next
            ItemsList.EndUpdate()
            If ItemsList.Items.Count > 0 Then
                ' Height is 20 px per entry below ten entries, otherwise 145. For example, 4
                ' entries give 80 and 12 entries give 145.
                If ItemsList.Items.Count < 10 Then
                    ItemsList.Height = 20 * ItemsList.Items.Count
                Else
                    ItemsList.Height = 145
                End If
                ItemsList.SelectedIndex = 0
                _isSaving = True
                ItemsList.Focus()
            End If
            e.Handled = True
        End If
        ' Mirrors the Down branch but starts the highlight at the last entry, so Up from the box
        ' lands at the bottom.
        If e.KeyCode = Keys.PageUp OrElse e.KeyCode = Keys.Up Then
            If ItemsList.Visible = True Then
                ItemsList.SelectedIndex = ItemsList.Items.Count - 1
                _isSaving = True
                ItemsList.Focus()
                e.Handled = True
                Exit Sub
            End If
            If VariableDList.Count > 0 Then
                ItemsList.Visible = True
            End If
            ItemsList.BeginUpdate()
            For Each KeyValuePair As KeyValuePair(Of String, String) In VariableDList

                ItemsList.Items.Add(KeyValuePair.Key)
            Next
            ItemsList.EndUpdate()
            If ItemsList.Items.Count > 0 Then
                If ItemsList.Items.Count < 10 Then
                    ItemsList.Height = 20 * ItemsList.Items.Count
                Else
                    ItemsList.Height = 145
                End If
                ItemsList.SelectedIndex = ItemsList.Items.Count - 1
                _isSaving = True
                ItemsList.Focus()
            End If
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Enter accepts the highlighted suggestion and Escape only closes the list. Both mark the key
    ''' handled so the list does not act on it.
    ''' </summary>
    Private Sub OnSuggestionKeyDown(sender As Object, e As KeyEventArgs) Handles ItemsList.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' The text is copied before CommitSearchText runs, because that method works on
            ' ItemBox.Text rather than on the list.
            ItemBox.Text = CStr(ItemsList.SelectedItem)
            UnitOfMeasureCombo.Focus()
            CommitSearchText()
            HideSuggestions()
            e.Handled = True

        ElseIf e.KeyCode = Keys.Escape Then
            HideSuggestions()
            e.Handled = True
        End If
    End Sub
    Private Sub OnSuggestionMouseDown(sender As Object, e As MouseEventArgs) Handles ItemsList.MouseClick
        ' A click on empty list space leaves SelectedIndex at -1, so nothing is copied.
        If ItemsList.Items.Count > 0 And ItemsList.SelectedIndex > -1 Then

            ItemBox.Text = CStr(ItemsList.SelectedItem)
            CommitSearchText()
            UnitOfMeasureCombo.Focus()
            HideSuggestions()
        End If
    End Sub
    ''' <summary>
    ''' Consumes the _isSaving flag set when focus moved into ItemsList. Any other exit from ItemBox
    ''' closes the suggestions.
    ''' </summary>
    Private Sub OnSearchLeave(sender As Object, e As EventArgs) Handles ItemBox.Leave
        If _isSaving = True Then
            _isSaving = False
            Exit Sub
        End If
        HideSuggestions()
    End Sub
    ''' <summary>
    ''' Marking Tab as an input key keeps it from being used as a focus change from the list. The
    ''' selection is committed and focus is sent to the unit combo directly.
    ''' </summary>
    Private Sub OnSearchPreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles ItemsList.PreviewKeyDown
        If e.KeyData = Keys.Tab Then
            ItemBox.Text = CStr(ItemsList.SelectedItem)
            CommitSearchText()
            UnitOfMeasureCombo.Focus()
            HideSuggestions()
            e.IsInputKey = True
        End If
    End Sub
    ''' <summary>
    ''' Setting IsInputKey also lets the Tab reach ItemBox's KeyDown, where OnSearchKeyDown's Tab
    ''' branch moves focus to the unit combo again.
    ''' </summary>
    Private Sub OnSearchTabPreview(sender As Object, e As PreviewKeyDownEventArgs) Handles ItemBox.PreviewKeyDown
        If IsItemEd = False Then
            If e.KeyData = Keys.Tab Then
                CommitSearchText()
                UnitOfMeasureCombo.Focus()
                HideSuggestions()
                e.IsInputKey = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Trims and title-cases ItemBox's text, then loads the product only when a product of that
    ''' exact name exists. Empty text or an unknown name leaves the line unloaded but keeps the
    ''' typed text.
    ''' </summary>
    Private Sub CommitSearchText()
        If getGSTCker = False Then
            If ItemBox.Text <> "" Then
                ItemBox.Text = AppUtilities.ToTitleCase(Trim(ItemBox.Text))
                Dim blexist As Boolean = DatabaseChecks.ProductNameExists(Trim(ItemBox.Text))
                If blexist Then
                    LoadItemByName(Trim(ItemBox.Text))
                End If
            End If
        End If
    End Sub
    Private Sub OnAddProductClick(sender As Object, e As EventArgs) Handles AddItemButton.Click
        ShowAddProductDialog()
    End Sub

    ''' <summary>
    ''' Talks to ProductEntryForm through DashboardForm's DocumentType and DocumentNumber. It sets
    ''' "Product" and an empty number before the dialog, and on return "Product Added" means
    ''' DocumentNumber holds the new product name.
    ''' </summary>
    Private Sub ShowAddProductDialog()
        My.Forms.DashboardForm.DocumentType = "Product"
        My.Forms.DashboardForm.DocumentNumber = ""
        Dim frmcat As New ProductEntryForm
        frmcat.ShowDialog()
        If My.Forms.DashboardForm.DocumentType = "Product Added" Then
            ItemBox.Text = My.Forms.DashboardForm.DocumentNumber
            ' Both shared fields are cleared after use so a later dialog does not see this result.
            My.Forms.DashboardForm.DocumentNumber = String.Empty
            My.Forms.DashboardForm.DocumentType = String.Empty
        End If
        ' Runs even when nothing was added, so a name already in ItemBox is reloaded and an
        ' unknown one is cleared.
        If DatabaseChecks.ProductNameExists(ItemBox.Text) = True Then
            ' The text is saved and written back around the index rebuild, so the item is loaded
            ' by the same name that was there before.
            Dim getText As String = ItemBox.Text
            VariableDList.Clear()
            LoadActiveItemsIndex()
            ItemBox.Text = getText
            LoadItemByName(ItemBox.Text)
        Else
            ItemBox.Text = ""
            ItemBox.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Lets only digits, control keys and one '.' into ItemTaxCombo, with at most two decimals
    ''' typed after the point. For "12.50", IndexOf(".") is 2 and the length is 5, so 5 - 2 = 3 and
    ''' a digit with the caret past the point is refused. For "12.5", 4 - 2 = 2 and one more digit
    ''' is accepted.
    ''' </summary>
    Private Sub FilterPercentKeyPress2(sender As Object, e As KeyPressEventArgs) Handles ItemTaxCombo.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Exit Sub
        End If
        If ItemTaxCombo.Text.Contains(".") And (e.KeyChar = ".") Then
            e.Handled = True

        End If
        If ItemTaxCombo.Text.Contains(".") Then
            ' Digits typed before the point stay allowed, because SelectionStart must exceed the
            ' point's index for the block to apply.
            If (Char.IsNumber(e.KeyChar)) AndAlso (ItemTaxCombo.SelectionStart > ItemTaxCombo.Text.IndexOf(".")) AndAlso ((ItemTaxCombo.Text.Length - (ItemTaxCombo.Text.IndexOf(".")) = 3)) Then
                e.Handled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Opens the GST calculator modally with this form as owner.
    ''' </summary>
    Private Sub CalcButton_Click(sender As Object, e As EventArgs) Handles CalcButton.Click
        Dim gstCalculator As New GstCalculatorForm()
        gstCalculator.ShowDialog(Me)
    End Sub
    Private Sub ItemTaxCombo_DropDownClosed(sender As Object, e As EventArgs) Handles ItemTaxCombo.DropDownClosed
        itemTaxListClosed = True
    End Sub

    Private Sub CessCombo_DropDownClosed(sender As Object, e As EventArgs) Handles CessCombo.DropDownClosed
        cessListClosed = True
    End Sub

    ''' <summary>
    ''' Entering the price box shows this client's past sale rows for the product. The client id is
    ''' looked up from the client name and mobile number.
    ''' </summary>
    Private Sub OnLookupRequested(sender As Object, e As EventArgs) Handles SalePriceBox.Enter
        If Trim(ItemBox.Text) <> "" Then
            LoadSuggestions("SALEITEMCLIENT", CStr(TvcGetSelectedClientIdWithFullNameAndMobile(Trim(CmbClient.Text), Trim(TxtMobile.Text))), BillingData.GetProductIdByName(Trim(ItemBox.Text)))
        End If
    End Sub

    Private Sub OnGridDismissed(sender As Object, e As EventArgs) Handles SalePriceBox.Leave
        TransactionsGrid.Visible = False
    End Sub

    ''' <summary>
    ''' Fills TransactionsGrid with item history, but only while DashboardForm.ShowItemHistory is on
    ''' and ItemBox names an existing product. Otherwise the grid's visibility is left as it was.
    ''' </summary>
    Private Sub LoadSuggestions(ByVal strtable As String, ByVal strname As String, ByVal strCon As String)

        If My.Forms.DashboardForm.ShowItemHistory = True AndAlso DatabaseChecks.ProductNameExists(Trim(ItemBox.Text)) Then
            ' Argument order differs from this method's parameters: the product id (strCon) goes
            ' second and the client value (strname) third.
            Dim dtbAutocomplete As DataTable = BillingData.GetItemHistory(strtable, strCon, strname)
            If dtbAutocomplete.Rows.Count > 0 Then
                TransactionsGrid.RowTemplate.Height = 19
                TransactionsGrid.DataSource = dtbAutocomplete
                ' 19 px per row plus 21 px extra. For example, 3 rows give 78 px.
                TransactionsGrid.Height = (19 * dtbAutocomplete.Rows.Count) + 21
                TransactionsGrid.Location = New Point(LblSign1.Location.X, LblSign1.Location.Y + 24)
                TransactionsGrid.Visible = True
                ' Clears the default first-row highlight so no history row looks chosen.
                TransactionsGrid.ClearSelection()
            Else
                TransactionsGrid.Visible = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each Up or Down press switches the grid between the client-specific history and the history
    ''' for all clients. The key is marked handled so it does not reach the text box.
    ''' </summary>
    Private Sub OnLookupArrowKeyDown(sender As Object, e As KeyEventArgs) Handles SalePriceBox.KeyDown
        If e.KeyCode = Keys.Down OrElse e.KeyCode = Keys.Up Then
            If Trim(ItemBox.Text) <> "" Then
                If LastClientTable = "SALEITEM" Then
                    LoadSuggestions("SALEITEMCLIENT", CStr(TvcGetSelectedClientIdWithFullNameAndMobile(Trim(CmbClient.Text), Trim(TxtMobile.Text))), BillingData.GetProductIdByName(Trim(ItemBox.Text)))
                    LastClientTable = "SALEITEMCLIENT"
                Else
                    ' The all-client view passes an empty client value.
                    LoadSuggestions("SALEITEM", String.Empty, BillingData.GetProductIdByName(Trim(ItemBox.Text)))
                    LastClientTable = "SALEITEM"
                End If
            End If
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Pairs with OnFirstFieldPreviewTab: the Tab turned into an input key there is swallowed here,
    ''' so only the explicit focus move happens.
    ''' </summary>
    Private Sub SuppressFirstFieldTab(sender As Object, e As KeyEventArgs) Handles TxtClientGstin.KeyDown

        If e.KeyCode = Keys.Tab Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Setting IsInputKey sends Tab to KeyDown, where it is swallowed, so focus goes to the
    ''' explicitly chosen control instead of the tab order. The same pattern is used for BtnAdd,
    ''' TxtRemarks and SaveButton.
    ''' </summary>
    Private Sub OnFirstFieldPreviewTab(sender As Object, e As PreviewKeyDownEventArgs) Handles TxtClientGstin.PreviewKeyDown
        If e.KeyCode = Keys.Tab Then
            TxtCode.Focus()
            e.IsInputKey = True
        End If
    End Sub

    ''' <summary>
    ''' When the form first appears, the date field gets focus instead of the first control in tab
    ''' order.
    ''' </summary>
    Private Sub FocusDateOnShown(sender As Object, e As EventArgs) Handles Me.Shown
        DtpDate.Focus()
    End Sub

    ''' <summary>
    ''' Tab on BtnAdd goes to ApplyDiscountCheck.
    ''' </summary>
    Private Sub OnSecondFieldPreviewTab(sender As Object, e As PreviewKeyDownEventArgs) Handles BtnAdd.PreviewKeyDown
        If e.KeyCode = Keys.Tab Then
            ApplyDiscountCheck.Focus()
            e.IsInputKey = True
        End If
    End Sub
    Private Sub SuppressSecondFieldTab(ByVal sender As Object, ByVal e As KeyEventArgs) Handles BtnAdd.KeyDown
        If e.KeyCode = Keys.Tab Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Tab in TxtRemarks goes to PrintButton.
    ''' </summary>
    Private Sub OnThirdFieldPreviewTab(sender As Object, e As PreviewKeyDownEventArgs) Handles TxtRemarks.PreviewKeyDown
        If e.KeyCode = Keys.Tab Then
            PrintButton.Focus()
            e.IsInputKey = True
        End If
    End Sub

    Private Sub SuppressThirdFieldTab(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TxtRemarks.KeyDown
        If e.KeyCode = Keys.Tab Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Tab on SaveButton goes back to DtpDate, which closes the keyboard loop of the form.
    ''' </summary>
    Private Sub OnFourthFieldPreviewTab(sender As Object, e As PreviewKeyDownEventArgs) Handles SaveButton.PreviewKeyDown
        If e.KeyCode = Keys.Tab Then
            DtpDate.Focus()
            e.IsInputKey = True
        End If
    End Sub

    Private Sub SuppressFourthFieldTab(ByVal sender As Object, ByVal e As KeyEventArgs) Handles SaveButton.KeyDown
        If e.KeyCode = Keys.Tab Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Home, End, Up and Down are marked handled so DtpDate does not act on them.
    ''' </summary>
    Private Sub SuppressDateNavigation(ByVal sender As Object, ByVal e As KeyEventArgs) Handles DtpDate.KeyDown
        If e.KeyCode = Keys.Home OrElse e.KeyCode = Keys.End OrElse e.KeyCode = Keys.Down OrElse e.KeyCode = Keys.Up Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Same key block as DtpDate, applied to ValidTillPicker.
    ''' </summary>
    Private Sub SuppressValidTillNavigation(ByVal sender As Object, ByVal e As KeyEventArgs) Handles ValidTillPicker.KeyDown
        If e.KeyCode = Keys.Home OrElse e.KeyCode = Keys.End OrElse e.KeyCode = Keys.Down OrElse e.KeyCode = Keys.Up Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Typing a discount amount clears the percent box. The Focused check keeps code-driven text
    ''' changes from wiping it. Totals are recomputed only once there is a positive subTotal.
    ''' </summary>
    Private Sub OnTotalsRefresh(ByVal sender As Object, ByVal e As EventArgs) Handles DiscountAllAmountBox.TextChanged
        If DiscountAllAmountBox.Focused Then
            DiscountAllBox.Text = ""
        End If
        If subTotal > 0 Then
            ApplyTaxModeColumns()
        End If
    End Sub

    ''' <summary>
    ''' Same two-decimal numeric filter as ItemTaxCombo, applied to the bulk discount amount.
    ''' </summary>
    Private Sub FilterAmountKeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles DiscountAllAmountBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Exit Sub
        End If
        If DiscountAllAmountBox.Text.Contains(".") And (e.KeyChar = ".") Then
            e.Handled = True
        End If
        If DiscountAllAmountBox.Text.Contains(".") Then
            If (Char.IsNumber(e.KeyChar)) AndAlso (DiscountAllAmountBox.SelectionStart > DiscountAllAmountBox.Text.IndexOf(".")) AndAlso ((DiscountAllAmountBox.Text.Length - (DiscountAllAmountBox.Text.IndexOf(".")) = 3)) Then
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Works only while Defaults.ShowLogo is True. Index 0 is the base unit and index 1 is the
    ''' second unit. Each switch refreshes the stock and price display, opening sqlceConn just
    ''' around that call.
    ''' </summary>
    Private Sub ProcessLineUpdate(ByVal sender As Object, ByVal e As EventArgs) Handles UnitOfMeasureCombo.SelectedIndexChanged
        If Defaults.ShowLogo Then
            Select Case UnitOfMeasureCombo.SelectedIndex
                Case 0
                    ' Restores the base price and dimension only if a switch to the second unit
                    ' saved them earlier; otherwise nothing happens.
                    If IsBasePriceSaved Then
                        SalePriceBox.Text = CStr(baseSalePrice)
                        MrpTextBox.Text = _baseDimension
                        sqlceConn.Open()
                        ShowItemStockAndPrice(BillingData.GetProductIdByName(Trim(ItemBox.Text)), "PRODUCT MASTER", String.Empty, MrpTextBox.Text, quantunit, Trim(UnitOfMeasureCombo.Text), CStr(Val("1")))
                        sqlceConn.Close()
                    End If
                Case 1
                    If Not IsBasePriceSaved Then
                        ' Captures the current price and dimension once, before they are
                        ' overwritten by second-unit values.
                        baseSalePrice = CDec(Val(Trim(SalePriceBox.Text)))
                        _baseDimension = Trim(MrpTextBox.Text)
                        IsBasePriceSaved = True
                    End If
                    ' The result array holds price at 0, dimension at 1, unit name at 2 and
                    ' conversion quantity at 3.
                    Dim unitPrices As String() = AppUtilities.CalculateSecondUnitPrice(_selectedBillType, Trim(ItemBox.Text), 1, Trim(SalePriceBox.Text))
                    SalePriceBox.Text = unitPrices(0)
                    MrpTextBox.Text = unitPrices(1)
                    ' Drops decimals from whole numbers. "25.00" gives Val 25 and CInt 25, so it
                    ' is shown as "25". "25.5" gives CInt 26, which is not equal, so it is kept.
                    If MrpTextBox.Text <> String.Empty AndAlso Val(MrpTextBox.Text) = CInt(Val(MrpTextBox.Text)) Then
                        MrpTextBox.Text = CStr(CInt(Val(MrpTextBox.Text)))
                    End If
                    Dim conversionQty As String = unitPrices(3)
                    ' An empty or non-positive conversion quantity falls back to 1, so the stock
                    ' display is never scaled by zero or a negative.
                    If conversionQty = String.Empty OrElse Val(conversionQty) <= 0 Then
                        conversionQty = "1"
                    End If
                    Dim unitName As String = unitPrices(2)
                    sqlceConn.Open()
                    ShowItemStockAndPrice(BillingData.GetProductIdByName(Trim(ItemBox.Text)), "PRODUCT MASTER", String.Empty, MrpTextBox.Text, unitName, Trim(UnitOfMeasureCombo.Text), CStr(Val(conversionQty)))
                    sqlceConn.Close()
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Same two-decimal numeric filter, applied to MrpTextBox.
    ''' </summary>
    Private Sub FilterMrpKeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles MrpTextBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Exit Sub
        End If
        If MrpTextBox.Text.Contains(".") And (e.KeyChar = ".") Then
            e.Handled = True
        End If
        If MrpTextBox.Text.Contains(".") Then
            If (Char.IsNumber(e.KeyChar)) AndAlso (MrpTextBox.SelectionStart > MrpTextBox.Text.IndexOf(".")) AndAlso ((MrpTextBox.Text.Length - (MrpTextBox.Text.IndexOf(".")) = 3)) Then
                e.Handled = True
            End If
        End If

    End Sub
    Private Sub ShowGridContextMenu(ByVal sender As Object, ByVal e As MouseEventArgs) Handles DataGridView1.MouseDown
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Right

                If (Not (dtItems.Rows.Count < 0)) Then
                    ' Turns the screen mouse position into a point relative to the form by
                    ' subtracting the form's location, less 5 and 23 more pixels, where the
                    ' context menu then opens.
                    Dim dynamicX As Integer = MousePosition.X - Me.Location.X - 5
                    Dim dynamicY As Integer = MousePosition.Y - Me.Location.Y - 23
                    Dim cPt As New System.Drawing.Point(dynamicX, dynamicY)
                    RightContextMenu.Show(Me, cPt)
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Asks for a bulk discount, passing GrandTotal to the dialog. "Percent" and "Amount" results
    ''' go to ApplyDiscount, and an empty value changes nothing.
    ''' </summary>
    Private Sub OnAdjustDiscountClick(ByVal sender As Object, ByVal e As EventArgs) Handles ItemwiseDiscountMenuItem.Click
        If dtItems.Rows.Count > 0 Then
            Dim formgetdisc As New DiscountDialog()
            formgetdisc.mamt = GrandTotal
            If formgetdisc.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                If formgetdisc._selectedValue <> String.Empty And formgetdisc._selectedType = "Percent" Then
                    ApplyDiscount("PERCENT", formgetdisc._selectedValue)
                End If
                If formgetdisc._selectedValue <> String.Empty And formgetdisc._selectedType = "Amount" Then
                    ApplyDiscount("AMOUNT", formgetdisc._selectedValue)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Spreads one discount over every item row. PERCENT applies the same percentage to each row.
    ''' AMOUNT first resets each row to no discount, then turns the amount into a percentage of
    ''' subTotal and applies that. Each branch ends with ApplyTaxModeColumns so the totals follow
    ''' the rows.
    ''' </summary>
    Private Sub ApplyDiscount(ByVal stroption As String, ByVal strdisc As String)
        If stroption = "PERCENT" Then
            If subTotal > 0 Then
                Dim strPercent As String = Trim(strdisc)
                ' A leading point gets a zero, so ".5" is stored as "0.5".
                If strPercent.StartsWith(".") Then
                    strPercent = "0" & Trim(strdisc)
                End If
                ' i runs alongside the For Each so the same row can be written by index.
                Dim i As Integer = 0
                Dim rowproduct As DataRow
                Dim strQty As String = String.Empty
                Dim strRate As String = String.Empty
                Dim strTotal As String = String.Empty
                For Each rowproduct In dtItems.Rows
                    strQty = Val(rowproduct.Item("UIQty").ToString())
                    strRate = Val(rowproduct.Item("SalePrice").ToString())
                    Dim dcmAmount As Decimal = Nothing
                    Dim dcmDisc As Decimal = Nothing
                    Dim dcmTotal As Decimal = Nothing
                    ' Rows with zero or negative quantity get a total of FormatAmount(0).
                    If Val(strQty) <= 0 Then
                        strTotal = AppUtilities.FormatAmount(dcmDisc)
                    Else
                        dcmAmount = Val(strQty) * Val(strRate)
                        If Val(strPercent) > 0 Then
                            ' For quantity 3, rate 120 and 10%: the amount is 360, the discount 36
                            ' and the total 324, rounded to 2 places.
                            dcmDisc = (dcmAmount * Val(strPercent)) / 100
                        End If
                        dcmTotal = dcmAmount - dcmDisc
                        strTotal = AppUtilities.FormatAmount(System.Math.Round(dcmTotal, 2))
                    End If
                    dtItems.Rows(i).Item("DiscountPercent") = strPercent
                    dtItems.Rows(i).Item("TotalPrice") = strTotal
                    i = i + 1
                Next
                i = 0
                DataGridView1.Refresh()
                ApplyTaxModeColumns()
            End If
        End If

        If stroption = "AMOUNT" Then

            ' Any nonzero subTotal passes this test.
            If subTotal Then

                Dim i As Integer = 0
                Dim rowproduct As DataRow
                Dim strQty As String = String.Empty
                Dim strRate As String = String.Empty
                Dim strTotal As String = String.Empty
                ' This first pass leaves every row at DiscountPercent 0 with its full quantity ×
                ' rate total.
                For Each rowproduct In dtItems.Rows
                    strQty = Val(rowproduct.Item("UIQty").ToString())
                    strRate = Val(rowproduct.Item("SalePrice").ToString())
                    Dim dcmAmount As Decimal = Nothing
                    Dim dcmDisc As Decimal = Nothing
                    Dim dcmTotal As Decimal = Nothing
                    If Val(strQty) <= 0 Then
                        strTotal = AppUtilities.FormatAmount(dcmDisc)
                    Else
                        dcmAmount = Val(strQty) * Val(strRate)

                        dcmTotal = dcmAmount - dcmDisc
                        strTotal = AppUtilities.FormatAmount(System.Math.Round(dcmTotal, 2))
                    End If
                    dtItems.Rows(i).Item("DiscountPercent") = 0
                    dtItems.Rows(i).Item("TotalPrice") = strTotal
                    i = i + 1
                Next
                i = 0
                DataGridView1.Refresh()
                ApplyTaxModeColumns()
                Dim dcmPercentValue As Decimal = Nothing
                ' Read after the reset pass and its ApplyTaxModeColumns call. For example, 100 off
                ' a subTotal of 300 gives 33.33%, so each row loses 33.33% and the discounts sum
                ' to 99.99, not exactly 100.
                dcmPercentValue = System.Math.Round((strdisc / subTotal) * 100, 2)
                ' A percentage outside 0–100, such as an amount larger than subTotal, leaves the
                ' rows at zero discount from the first pass.
                If dcmPercentValue >= 0 AndAlso dcmPercentValue <= 100 Then

                    i = 0
                    For Each rowproduct In dtItems.Rows
                        strQty = Val(rowproduct.Item("UIQty").ToString())
                        strRate = Val(rowproduct.Item("SalePrice").ToString())
                        Dim dcmAmount As Decimal = Nothing
                        Dim dcmDisc As Decimal = Nothing
                        Dim dcmTotal As Decimal = Nothing
                        If Val(strQty) <= 0 Then
                            strTotal = AppUtilities.FormatAmount(dcmDisc)
                        Else
                            dcmAmount = Val(strQty) * Val(strRate)
                            If Val(dcmPercentValue) > 0 Then
                                dcmDisc = (dcmAmount * Val(dcmPercentValue)) / 100
                            End If
                            dcmTotal = dcmAmount - dcmDisc
                            strTotal = AppUtilities.FormatAmount(System.Math.Round(dcmTotal, 2))
                        End If
                        dtItems.Rows(i).Item("DiscountPercent") = dcmPercentValue
                        dtItems.Rows(i).Item("TotalPrice") = strTotal
                        i = i + 1
                    Next
                    i = 0
                    DataGridView1.Refresh()
                    ApplyTaxModeColumns()

                End If

            End If
        End If

    End Sub

    Private Sub RecurringButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RecurringButton.Click
        ' On OK, the template code is stored and shown, IsFirstLoad is set, and _pendingQuoteNo is
        ' copied into recurringQuoteNo.
        Dim tempSelect As New RecurringSettingForm
        ' The dialog receives the current quotation id.
        tempSelect._quotationId = _quotationId
        If tempSelect.ShowDialog() = Windows.Forms.DialogResult.OK Then
            strTemplateCode = tempSelect._resultStatus
            TvcEditShowDocumentStatusAction(strTemplateCode)
            IsFirstLoad = True
            recurringQuoteNo = _pendingQuoteNo
        End If
    End Sub

    Private Sub SearchItemButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SearchItemButton.Click
        SearchAndLoadItem()
    End Sub

    ''' <summary>
    ''' Opens the product search dialog and loads the chosen product. Cancel returns focus to
    ''' ItemBox; OK with no selection does nothing.
    ''' </summary>
    Private Sub SearchAndLoadItem()
        Dim CreateClient As New ProductSearchForm
        If CreateClient.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            If CreateClient._selectedItemId <> String.Empty Then
                ' While ItemBox.Text is set in code, these handlers are detached so
                ' FilterSuggestions, key handling and Leave do not react to the change. They are
                ' reattached after the item is loaded.
                RemoveHandler ItemBox.KeyDown, AddressOf OnSearchKeyDown
                RemoveHandler ItemBox.Leave, AddressOf OnSearchLeave
                RemoveHandler ItemBox.TextChanged, AddressOf FilterSuggestions
                ItemBox.Text = CreateClient._selectedItemId
                ' _selectedItemId is used as a product name here, both for the box text and for
                ' LoadItemByName.
                LoadItemByName(CreateClient._selectedItemId)
                AddHandler ItemBox.KeyDown, AddressOf OnSearchKeyDown
                AddHandler ItemBox.Leave, AddressOf OnSearchLeave
                AddHandler ItemBox.TextChanged, AddressOf FilterSuggestions
                Exit Sub
            End If
        Else
            ItemBox.Focus()
        End If


    End Sub
    ''' <summary>
    ''' On leaving the unit combo, the area calculator link shows only for the square-unit codes
    ''' SQY, SQM, SQF, SQFT and "SQ FT".
    ''' </summary>
    Private Sub UpdateAreaPanelVisibility(sender As Object, e As EventArgs) Handles UnitOfMeasureCombo.Leave
        If UnitOfMeasureCombo.Text = "SQY" OrElse UnitOfMeasureCombo.Text = "SQM" OrElse UnitOfMeasureCombo.Text = "SQF" OrElse UnitOfMeasureCombo.Text = "SQFT" OrElse UnitOfMeasureCombo.Text = "SQ FT" Then
            AreaCalculatorLink.Visible = True
        Else
            AreaCalculatorLink.Visible = False
        End If
    End Sub
    Private Sub AreaCalculatorLink_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles AreaCalculatorLink.LinkClicked
        ' The item name goes in DocumentType and "Quotation" in DocumentNumber before the area
        ' calculator opens.
        My.Forms.DashboardForm.DocumentType = Trim(ItemBox.Text)
        My.Forms.DashboardForm.DocumentNumber = "Quotation"
        Dim productphoto As New AreaCalculatorForm
        productphoto.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Friend so other forms in the assembly can call it. Quantity becomes length × width × qty
    ''' rounded to 2, for example 2.5 × 4 × 3 = 30. Nothing changes if length or width is blank.
    ''' </summary>
    Friend Sub UpdateSizeAndTotal(lngth As String, width As String, qty As String, opfl As Boolean)
        If Trim(lngth) <> "" And Trim(width) <> "" Then
            QuantityBox.Text = AppUtilities.FormatAmount(System.Math.Round(((Val(lngth) * Val(width)) * Val(qty)), 2))
            ' opfl decides whether a size description is written or the description is cleared.
            If opfl = True Then
                Select Case UnitOfMeasureCombo.Text
                    Case "SQF"
                        ProductDescriptionBox.Text = "Dimension/Size : " & lngth & " FT x " & width & " FT" + "   Quantity : " & qty
                    Case "SQY"
                        ProductDescriptionBox.Text = "Dimension/Size : " & lngth & " YARD x " & width & " YARD" + "   Quantity : " & qty
                    Case "SQM"
                        ProductDescriptionBox.Text = "Dimension/Size : " & lngth & " METRE x " & width & " METRE" + "   Quantity : " & qty
                    ' SQFT and "SQ FT" land here, so their description carries no unit word.
                    Case Else
                        ProductDescriptionBox.Text = "Dimension/Size : " & lngth & " x " & width + "   Quantity : " & qty
                End Select
            Else
                ProductDescriptionBox.Text = ""
            End If
            QuantityBox.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter is turned into a Tab keystroke. A form-level KeyPress sees child controls' keys only
    ''' when the form's KeyPreview is on.
    ''' </summary>
    Private Sub SendTabOnEnter(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = ControlChars.Cr OrElse e.KeyChar = ControlChars.Cr Then
            SendKeys.Send("{TAB}")
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' VB names ignore case, so this is TxtRemarks, whose Tab is sent to PrintButton by the
    ''' handlers above.
    ''' </summary>
    Private Sub OnEnterSelectNext(sender As Object, e As KeyEventArgs) Handles txtRemarks.KeyDown
        If e.KeyCode = Keys.Enter OrElse e.KeyCode = Keys.Enter Then
            SelectNextControl(sender, True, True, True, True)
            e.Handled = True
        End If
    End Sub

    Private Sub ProfitButton_Click(sender As Object, e As EventArgs) Handles ProfitButton.Click
        ' Profit view needs the invoicewise margin report View right, then at least one grid row.
        If Not UserRights.IsAllowed("invoicewise_profit_margin_report", "View") Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If DataGridView1.RowCount <= 0 Then
            MessageBox.Show("Please add atleast one item in invoice!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        Dim InvoiceMarginReport As New ProfitabilityForm()
        ' The report gets the line-item table itself with the "QUOTATION" filter. The quotation id
        ' is passed only when it is non-empty.
        InvoiceMarginReport._resultTable = dtItems
        InvoiceMarginReport._itemFilter = "QUOTATION"
        If _quotationId <> String.Empty Then
            InvoiceMarginReport._categoryFilter = _quotationId
        End If
        InvoiceMarginReport.ShowDialog()

    End Sub
End Class
