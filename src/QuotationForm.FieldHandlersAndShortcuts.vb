' Handles the events of the quotation form's entry fields: key filters that limit which characters
' each box accepts, tidying of text when a field loses focus, keyboard shortcuts that press the
' form's buttons, and the item suggestion list. Clicks and keys on the particulars grid store the
' chosen row in SelectedRowIndex. The delete handler then reads that index, and the particulars
' edit form is opened after it is set. Values reach the sale price, discount and reminder dialogs
' through DashboardForm.DocumentType and DocumentNumber, which must be set before each dialog is
' shown. LoadActiveItemsIndex fills VariableDList, which FilterSuggestions searches on every
' keystroke. ShowItemStockAndPrice reads the product type from the SQL CE connection to build the
' stock and minimum-price hint.
Imports System.Data.SqlServerCe

Partial Public Class QuotationForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' _quotationId is handed to the reminder dialog as DocumentNumber, and _quotationNo is shown
    ''' in the close-time success message.
    ''' </summary>
    Dim _quotationId, _quotationNo As String
    ''' <summary>
    ''' The close handler reports a result only when exactly one of these flags is True.
    ''' </summary>
    Dim _wasAdded, _wasUpdated As Boolean
    ''' <summary>
    ''' Set by the grid click, double-click, Enter and Delete handlers before the delete menu runs
    ''' or the edit form opens. It is Friend, so code outside this class can read it.
    ''' </summary>
    Friend SelectedRowIndex As Integer
    ''' <summary>
    ''' _isClosing becomes True when the form closes. Every text change in ItemBox resets
    ''' _itemSelected and _itemLoaded to False.
    ''' </summary>
    Dim _isClosing, _itemSelected, _itemLoaded As Boolean
    Dim _stockInfo As String
    ''' <summary>
    ''' Only LoadActiveItemsIndex sets this, and only when the lookup returned rows.
    ''' FilterSuggestions does no searching while it is False.
    ''' </summary>
    Dim _hasActiveItems As Boolean
    ''' <summary>
    ''' While either skip flag is set, the next Enter in that combo only clears the flag. It does
    ''' not press BtnAdd and does not mark the key handled.
    ''' </summary>
    Dim _skipItemTaxEnter As Boolean
    Dim _skipCessEnter As Boolean

    ''' <summary>
    ''' The placeholder label comes back only here, on LostFocus, and only when the text is empty or
    ''' all whitespace after trimming.
    ''' </summary>
    Private Sub UpdatePlaceholderVisibility(ByVal sender As Object, ByVal e As System.EventArgs) Handles ProductDescriptionBox.LostFocus

        If Trim(ProductDescriptionBox.Text).Length > 0 Then
            DescriptionLabel.Visible = False
        Else
            DescriptionLabel.Visible = True
        End If

    End Sub

    Private Sub HidePlaceholderAndFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DescriptionLabel.Click

        DescriptionLabel.Visible = False
        ProductDescriptionBox.Focus()

    End Sub

    ''' <summary>
    ''' The length is not trimmed here, so a single space hides the label. The label is never shown
    ''' again from this handler, even when the text is emptied.
    ''' </summary>
    Private Sub HidePlaceholderIfTyped(ByVal sender As Object, ByVal e As System.EventArgs) Handles ProductDescriptionBox.TextChanged

        If ProductDescriptionBox.Text.Length > 0 Then
            DescriptionLabel.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' With decimal quantities on, digits, control keys and one point are allowed, up to three
    ''' decimals. With the setting off, only digits and control keys are allowed.
    ''' </summary>
    Private Sub FilterQuantityKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles QuantityBox.KeyPress

        If My.Forms.DashboardForm.DecimalQuantityEnabled Then

            If Not Char.IsNumber(e.KeyChar) And Not Char.IsControl(e.KeyChar) And e.KeyChar <> "." Then
                e.Handled = True

                Exit Sub
            Else

                ' A second point is refused. Digits before the point stay allowed.
                If QuantityBox.Text.Contains(".") And e.KeyChar = "." Then
                    e.Handled = True
                End If

                If QuantityBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) Then

                    ' This counts the point plus the digits after it. For "12.345", the length is
                    ' 6 and the point is at index 2, giving 4, so further digits are refused.
                    ' There is no caret-position check, so once three decimals exist, digits are
                    ' refused wherever the caret is.
                    Dim decimalPlaces As Integer = (QuantityBox.Text.Length - QuantityBox.Text.IndexOf("."))

                    If decimalPlaces = 4 Then
                        e.Handled = True

                        Exit Sub
                    End If

                End If

            End If

        Else
            ' Whole numbers only. Control characters such as Backspace still pass.
            If Not Char.IsNumber(e.KeyChar) And Not Char.IsControl(e.KeyChar) Then
                e.Handled = True
            End If
        End If

    End Sub

    Private Sub AllowOnlyDigitsKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtMobile.KeyPress

        If Not Char.IsNumber(e.KeyChar) And Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Allows digits, one point and at most two decimals.
    ''' </summary>
    Private Sub FilterDecimalKeyPressTwoPlaces(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles SalePriceBox.KeyPress

        If Not Char.IsNumber(e.KeyChar) And Not Char.IsControl(e.KeyChar) And e.KeyChar <> "." Then
            e.Handled = True
            Exit Sub
        Else

            If SalePriceBox.Text.Contains(".") And e.KeyChar = "." Then
                e.Handled = True
            End If

            If SalePriceBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) Then

                ' The decimal limit applies only when the caret is after the point, so digits can
                ' still be added to the whole part.
                If SalePriceBox.SelectionStart > SalePriceBox.Text.IndexOf(".") Then

                    ' For "12.34", the length is 5 and the point is at index 2, giving 3, so a
                    ' third decimal is refused.
                    Dim decimalPlaces As Integer = (SalePriceBox.Text.Length - SalePriceBox.Text.IndexOf("."))

                    If decimalPlaces = 3 Then
                        e.Handled = True

                        Exit Sub
                    End If

                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Follows the same rule as FilterDecimalKeyPressTwoPlaces: when the caret is after the point
    ''' and three positions from the point onward are already used, the digit is refused. That
    ''' allows at most two decimals.
    ''' </summary>
    Private Sub FilterDecimalKeyPressThreePlaces(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtShippingAmt.KeyPress

        If Not Char.IsNumber(e.KeyChar) And Not Char.IsControl(e.KeyChar) And e.KeyChar <> "." Then
            e.Handled = True
            Exit Sub
        Else

            If TxtShippingAmt.Text.Contains(".") And e.KeyChar = "." Then
                e.Handled = True
            End If

            If TxtShippingAmt.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) Then

                If TxtShippingAmt.SelectionStart > TxtShippingAmt.Text.IndexOf(".") Then

                    Dim decimalPlaces As Integer = (TxtShippingAmt.Text.Length - TxtShippingAmt.Text.IndexOf("."))

                    If decimalPlaces = 3 Then
                        e.Handled = True

                        Exit Sub
                    End If

                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' The code is upper-cased first, so the state lookup sees the normalised text. The current
    ''' state text is passed as the fallback argument.
    ''' </summary>
    Private Sub UpperCaseCodeAndLookupName(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtClientGstin.Leave

        TxtClientGstin.Text = TxtClientGstin.Text.ToUpper
        CmbState.Text = AppUtilities.GetStateNameOrDefault(Trim(TxtClientGstin.Text), CmbState.Text)

    End Sub

    ''' <summary>
    ''' The client name is trimmed, then title-cased.
    ''' </summary>
    Private Sub FormatTrimmedValue(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtClient.Leave

        TxtClient.Text = AppUtilities.ToTitleCase(Trim(TxtClient.Text))

    End Sub

    ''' <summary>
    ''' Checking the box resets the reference combo to its first entry, so the combo must hold at
    ''' least one item. Unchecking it hides the fields, clears the text and hides the error icon.
    ''' </summary>
    Private Sub ToggleOptionalFields(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReferenceCheck.CheckedChanged

        If ReferenceCheck.Checked Then
            ReferenceCombo.Visible = True
            ReferenceCombo.SelectedIndex = 0
            ReferenceBox.Visible = True
            ReferenceBox.Text = ""
            ReferenceTypeLabel.Visible = True
            DocumentNoLabel.Visible = True
        Else
            ReferenceCombo.Visible = False
            ReferenceBox.Visible = False
            ReferenceBox.Text = ""
            DocReferenceErrorIcon.Visible = False
            ReferenceTypeLabel.Visible = False
            DocumentNoLabel.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' The dialog is modal, so the shared DocumentType and DocumentNumber values stay as set here
    ''' until it closes.
    ''' </summary>
    Private Sub ReminderButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReminderButton.Click

        My.Forms.DashboardForm.DocumentType = "QUOTATION"
        My.Forms.DashboardForm.DocumentNumber = _quotationId
        Dim reminderDialog As New ReminderForm
        reminderDialog.ShowDialog()

    End Sub

    ''' <summary>
    ''' The search form gets a result message only when it owns this form, matched by its Name
    ''' string "frmsearchquotation". Tables are disposed on every close, whoever the owner is.
    ''' </summary>
    Private Sub NotifyQuotationSavedOnClose(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        If Me.Owner IsNot Nothing Then
            If Me.Owner.Name = "frmsearchquotation" Then

                ' When both flags or neither flag is set, no message is shown and the search is
                ' not reset.
                If Not _wasUpdated And _wasAdded Then
                    My.Forms.SearchQuotationForm.ShowMessage("Quotation No. '" + _quotationNo + "' added successfully!!")
                    My.Forms.SearchQuotationForm.ResetSearch()
                End If

                If _wasUpdated And Not _wasAdded Then
                    My.Forms.SearchQuotationForm.ShowMessage("Quotation No. '" + _quotationNo + "' updated successfully!!")
                    My.Forms.SearchQuotationForm.ResetSearch()
                End If

            End If
        End If

        _isClosing = True
        DisposeTables()

    End Sub

    ''' <summary>
    ''' After this runs, dtItems, taxSummaryTable and the client combo must not be used, which is
    ''' why it runs only from the close handler.
    ''' </summary>
    Private Sub DisposeTables()

        Me.CmbClient.Dispose()
        _activeItems.Clear()
        dtItems.Dispose()
        taxSummaryTable.Dispose()

    End Sub

    ''' <summary>
    ''' Escape closes the form, first focusing the search form when that form owns this one.
    ''' PageDown moves focus to the grid. Ctrl+S, Ctrl+P and Ctrl+A press Save, Print and Add.
    ''' </summary>
    Private Sub HandleShortcutKeys(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Escape Then

            If Me.Owner IsNot Nothing Then
                If Me.Owner.Name = "frmsearchquotation" Then
                    My.Forms.SearchQuotationForm.Focus()
                End If
            End If

            Me.Close()
            e.Handled = True

        ElseIf e.KeyCode = Keys.PageDown Then

            DataGridView1.Focus()
            e.Handled = True

        ElseIf e.KeyCode = Keys.S And e.Modifiers = Keys.Control Then

            SaveButton.PerformClick()
            e.Handled = True

        ElseIf e.KeyCode = Keys.P And e.Modifiers = Keys.Control Then

            PrintButton.PerformClick()
            e.Handled = True

        ElseIf e.KeyCode = Keys.A And e.Modifiers = Keys.Control Then

            BtnAdd.PerformClick()
            e.Handled = True

        ElseIf e.KeyCode = Keys.Enter Then

            ' These are compared against the controls' Name strings case-sensitively, so a control
            ' whose Name differs in case never matches. Enter in any other control falls through
            ' unhandled.
            Select Case Me.ActiveControl.Name

                Case "cmbuom"
                    BtnAdd.PerformClick()
                    e.Handled = True

                Case "txtqty"
                    BtnAdd.PerformClick()
                    e.Handled = True

                Case "txtsaleprice"
                    BtnAdd.PerformClick()
                    e.Handled = True

                Case "txtproddisc"
                    BtnAdd.PerformClick()
                    e.Handled = True

                Case "cmbitemtax"
                    ' The flag swallows exactly one Enter, then clears itself so the following
                    ' Enter adds the item.
                    If _skipItemTaxEnter Then
                        _skipItemTaxEnter = False
                    Else
                        BtnAdd.PerformClick()
                        e.Handled = True
                    End If

                Case "cmbcess"
                    If _skipCessEnter Then
                        _skipCessEnter = False
                    Else
                        BtnAdd.PerformClick()
                        e.Handled = True
                    End If

            End Select

        End If

        ' This is a separate If after the first chain, so F1 and F2 are checked for every key,
        ' whatever the first chain did.
        If e.KeyCode = Keys.F2 Then
            ShowAddProductDialog()
            e.Handled = True

        ElseIf e.KeyCode = Keys.F1 Then
            SearchAndLoadItem()
            e.Handled = True

        End If

    End Sub

    ''' <summary>
    ''' The edit form is shown modeless and owned by this form, and is not opened a second time
    ''' while visible. It works on the row stored in SelectedRowIndex.
    ''' </summary>
    Private Sub ShowPanelIfHidden(ByVal sender As Object, ByVal e As System.EventArgs) Handles ModifyParticularToolStripMenuItem.Click

        If Not My.Forms.QuotationParticularsEditForm.Visible Then

            My.Forms.QuotationParticularsEditForm.Show(Me)

        End If

    End Sub

    ''' <summary>
    ''' Header clicks (RowIndex -1) are ignored. The menu position is the screen mouse position
    ''' minus the form's location, less fixed offsets of 5 and 23. For example, the mouse at (400,
    ''' 300) with the form at (100, 50) gives (295, 227).
    ''' </summary>
    Private Sub ShowRowContextMenu(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick

        If e.RowIndex >= 0 Then

            Dim x As Integer = Windows.Forms.Control.MousePosition.X - Me.Location.X - 5
            Dim y As Integer = Windows.Forms.Control.MousePosition.Y - Me.Location.Y - 23
            Dim menuPoint As New Point(x, y)
            ContextMenuStrip1.Show(Me, menuPoint)
            ' ContextMenuStrip.Show returns at once, so the index is stored before any menu item
            ' can be clicked.
            SelectedRowIndex = DataGridView1.CurrentCell.RowIndex

        End If

    End Sub

    ''' <summary>
    ''' Uses the clicked row directly rather than CurrentCell.
    ''' </summary>
    Private Sub SelectRowAndShowPanel(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick

        If e.RowIndex >= 0 Then

            SelectedRowIndex = e.RowIndex

            If Not My.Forms.QuotationParticularsEditForm.Visible Then

                My.Forms.QuotationParticularsEditForm.Show(Me)

            End If

        End If

    End Sub

    ''' <summary>
    ''' Asks for confirmation only when the dashboard's ConfirmActions setting is on, with No as the
    ''' default button. The change affects only the in-memory table until the quotation is saved.
    ''' </summary>
    Private Sub RemoveSelectedParticular(ByVal sender As Object, ByVal e As System.EventArgs) Handles DeleteToolStripMenuItem.Click

        If My.Forms.DashboardForm.ConfirmActions Then

            Dim answer As DialogResult = MessageBox.Show("Are you sure to remove selected particular?" & System.Environment.NewLine & System.Environment.NewLine _
                       & "Note : You need to save this quotation to finalize this action.", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If answer = DialogResult.No Then
                Exit Sub
            End If

        End If

        ' Acts on whatever SelectedRowIndex holds. This method does no range check of its own.
        dtItems.Rows(SelectedRowIndex).Delete()

        Dim id As Integer = 1
        Dim index As Integer = 0

        ' Renumbers the Id column 1, 2, 3 and so on in collection order, so Ids stay consecutive
        ' after the removal.
        For Each row As DataRow In dtItems.Rows
            dtItems.Rows(index)("Id") = id
            id += 1
            index += 1
        Next

        index = 0

        ' The table is bound again and the tax columns are refreshed, so the grid and totals show
        ' the shortened list.
        DataGridView1.DataSource = dtItems
        DataGridView1.ClearSelection()
        ApplyTaxModeColumns()

        MessageBox.Show("Selected Particular Removed!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Exit Sub

    End Sub

    ''' <summary>
    ''' The line discount percent allows one point and at most two decimals, with the same caret
    ''' rule as the sale price box.
    ''' </summary>
    Private Sub FilterPercentKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtProdDisc.KeyPress

        If Not Char.IsNumber(e.KeyChar) And Not Char.IsControl(e.KeyChar) And e.KeyChar <> "." Then
            e.Handled = True
            Exit Sub
        Else

            If TxtProdDisc.Text.Contains(".") And e.KeyChar = "." Then
                e.Handled = True
            End If

            If TxtProdDisc.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) Then

                If TxtProdDisc.SelectionStart > TxtProdDisc.Text.IndexOf(".") Then

                    Dim decimalPlaces As Integer = (TxtProdDisc.Text.Length - TxtProdDisc.Text.IndexOf("."))

                    If decimalPlaces = 3 Then
                        e.Handled = True

                        Exit Sub
                    End If

                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Blank text is left untouched. Otherwise the reference is trimmed and upper-cased.
    ''' </summary>
    Private Sub UpperCaseReferenceText(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReferenceBox.Leave

        If Trim(ReferenceBox.Text) <> "" Then

            ReferenceBox.Text = Trim(ReferenceBox.Text).ToUpper

        End If

    End Sub

    ''' <summary>
    ''' Builds the hint shown under the item. It reads the product's Type from ProductMaster using
    ''' the open sqlceConn. When the row is missing or Type is null, the label stays hidden. The
    ''' productId parameter is reused to hold the message text once the lookup is done.
    ''' </summary>
    Private Sub ShowItemStockAndPrice(ByVal productId As String, ByVal productName As String, ByVal productCode As String, ByVal salePrice As String, ByVal minSalePrice As String, ByVal unitName As String, ByVal unitFactor As String)

        PriceInfoLabel.Visible = False
        _stockInfo = String.Empty

        Dim query As String
        Dim stockBalance, minPrice, productType As String
        Dim reader As SqlCeDataReader

        stockBalance = String.Empty
        minPrice = minSalePrice
        productType = String.Empty

        query = "Select Type from ProductMaster where Id = @Id"

        Dim command As New SqlCeCommand(query, sqlceConn)
        command.Parameters.AddWithValue("Id", productId)

        reader = command.ExecuteReader

        If reader.Read Then
            If Not reader.Item("Type") Is DBNull.Value Then
                productType = reader.Item("Type").ToString()
            End If
        End If
        ' The reader and command are closed before the stock lookup, which opens its own query.
        reader.Close()
        command.Dispose()

        If productType <> String.Empty Then

            If productType = "Product" Then

                ' Only items whose Type is exactly "Product" show stock. Any other non-empty type
                ' is treated as a service.
                stockBalance = CStr(BillingData.GetItemStockBalance(productId))
                productId = String.Empty

                If stockBalance <> String.Empty Then

                    ' The balance is scaled by the unit factor. For example, a balance of "12"
                    ' with factor "10" gives 120, shown as "In Stock : 120 Box" for unit "Box".
                    ' Val turns non-numeric text into 0.
                    Dim stockQuantity As Decimal = Val(Val(stockBalance) * Val(unitFactor))

                    ' Whole quantities use N0 and others use N2, both with en-IN grouping, so
                    ' 123456 shows as 1,23,456. Convert.ToInt32 raises OverflowException for
                    ' quantities outside the Int32 range.
                    If stockQuantity = Convert.ToInt32(stockQuantity) Then
                        productId = "In Stock : " & stockQuantity.ToString("N0", System.Globalization.CultureInfo.GetCultureInfo("en-IN")) & " " & unitName
                    Else
                        productId = "In Stock : " & stockQuantity.ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN")) & " " & unitName
                    End If

                End If

                If minPrice <> String.Empty Then
                    If productId = String.Empty Then
                        ' CDec requires minSalePrice to be empty or numeric. The minimum price
                        ' follows the stock text, five spaces later.
                        productId = "Min. Sale Price : " & Defaults.CurrencySymbol & " " & CDec(minPrice).ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN"))
                    Else
                        productId = productId & "     Min. Sale Price : " & Defaults.CurrencySymbol & " " & CDec(minPrice).ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN"))
                    End If
                End If

            Else

                productId = String.Empty

                If minPrice <> String.Empty Then
                    productId = "Min. Service Charge : " & Defaults.CurrencySymbol & " " & CDec(minPrice).ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN"))
                End If

            End If

            If productId <> String.Empty Then
                PriceInfoLabel.Text = productId
                PriceInfoLabel.Visible = True
            End If

        End If

    End Sub

    ''' <summary>
    ''' Enter needs the "quotation"/"Update" right. When it is denied, the key is left unhandled.
    ''' </summary>
    Private Sub HandleGridKeys(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyDown

        If e.KeyCode = Keys.Enter Then

            If Not UserRights.IsAllowed("quotation", "Update") Then
                MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                Exit Sub
            End If

            ' The Enter branch returns when no cell is current, before it reads the row index.
            If DataGridView1.CurrentCell Is Nothing Then Exit Sub
            SelectedRowIndex = DataGridView1.CurrentCell.RowIndex
            If Not My.Forms.QuotationParticularsEditForm.Visible Then

                My.Forms.QuotationParticularsEditForm.Show(Me)

            End If
            e.Handled = True

        ElseIf e.KeyCode = Keys.Delete Then

            ' Delete reuses the context menu's Delete item, so it gets the same confirmation and
            ' renumbering.
            If DataGridView1.CurrentCell.RowIndex >= 0 Then
                SelectedRowIndex = DataGridView1.CurrentCell.RowIndex
                DeleteToolStripMenuItem.PerformClick()
            End If

            e.Handled = True

        End If

    End Sub

    ''' <summary>
    ''' Opens only for a named item when CmbType is at index 1. Focus moves to the sale price box
    ''' first, and a negative price stops here.
    ''' </summary>
    Private Sub OpenSalePriceDialog(ByVal sender As Object, ByVal e As System.EventArgs) Handles SalePriceCalcIcon.Click

        If Trim(ItemBox.Text) <> "" And CmbType.SelectedIndex = 1 Then

            SalePriceBox.Focus()
            If Val(SalePriceBox.Text) < 0 Then

                Exit Sub
            End If

            ' The session's DocumentType and DocumentNumber carry values into SalePriceForm. Here
            ' DocumentType holds the item name and DocumentNumber holds "Quotation".
            ' ReminderButton_Click puts them the other way round, so each dialog must read the
            ' fields the way its caller fills them.
            My.Forms.DashboardForm.DocumentType = Trim(ItemBox.Text)
            My.Forms.DashboardForm.DocumentNumber = "Quotation"

            Dim salePriceDialog As New SalePriceForm
            salePriceDialog.ShowDialog(Me)

        End If

    End Sub

    ''' <summary>
    ''' Puts an amount into SalePriceBox. When the amount includes tax, the tax is removed as amount
    ''' / (1 + rate / 100). For example, 118 at 18 gives 118 / 1.18 = 100.00, rounded to two places
    ''' by Format before FormatAmount. An empty rate, or an amount without tax, is copied as is.
    ''' </summary>
    Friend Sub ApplyDiscountAmount(ByVal amount As String, ByVal taxRate As String, ByVal taxInclusive As Boolean)

        If ItemBox.Text <> "" AndAlso Trim(amount) <> "" Then

            If taxInclusive Then

                If taxRate <> "" Then

                    ' A non-empty taxRate must be numeric, or CDec raises an exception.
                    Dim netAmount As Decimal = CDec(taxRate) / 100
                    netAmount = netAmount + 1
                    netAmount = CDec(Val(amount)) / netAmount
                    SalePriceBox.Text = AppUtilities.FormatAmount(CDec(Format(netAmount, "0.00")))

                Else

                    SalePriceBox.Text = CDec(Val(amount))

                End If

            Else

                SalePriceBox.Text = CDec(Val(amount))

            End If

        End If

    End Sub

    ''' <summary>
    ''' Opens only when the item and price are both filled in and the price is above zero. Only
    ''' DocumentNumber is set here, so DocumentType keeps whatever it was last set to.
    ''' </summary>
    Private Sub OpenDiscountDialog(ByVal sender As Object, ByVal e As System.EventArgs) Handles DiscountCalcIcon.Click

        If Trim(ItemBox.Text) <> "" And Trim(SalePriceBox.Text) <> "" Then

            TxtProdDisc.Focus()
            If Val(SalePriceBox.Text) <= 0 Then

                Exit Sub
            End If

            My.Forms.DashboardForm.DocumentNumber = "Quotation"

            Dim discountDialog As New DiscountCalculatorForm
            discountDialog.ShowDialog(Me)

        End If

    End Sub

    ''' <summary>
    ''' Turns a discount amount into a percent of the sale price. For example, 25 on a price of 200
    ''' gives 25 / 200 * 100 = "12.50". An amount equal to or above the price leaves TxtProdDisc
    ''' unchanged, and a price of zero or less is skipped, which avoids dividing by zero.
    ''' </summary>
    Friend Sub UpdateDiscountPercent(ByVal discountAmount As String)

        If Trim(discountAmount) <> "" And Trim(SalePriceBox.Text) <> "" Then

            If Val(SalePriceBox.Text) > 0 Then

                If Val(discountAmount) < Val(SalePriceBox.Text) Then

                    Dim discountPercent As Decimal
                    discountPercent = 0

                    discountPercent = Val(discountAmount) / Val(SalePriceBox.Text) * 100
                    TxtProdDisc.Text = Format(discountPercent, "0.00")

                Else
                    Exit Sub
                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' On Tab, the item is loaded by code, by tagging, or both, depending on which radio buttons
    ''' are checked. Exceptions are discarded, so a failed lookup never stops the Tab.
    ''' </summary>
    Private Sub RunTabActions(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles TxtCode.PreviewKeyDown

        If e.KeyCode = Keys.Tab Then
            If RbCode.Checked Then
                Try
                    LoadProductByCode(Trim(TxtCode.Text))
                Catch ex As System.Exception
                End Try
            End If
            If RbTagging.Checked Then
                Try
                    SearchAndFillItem()
                Catch ex As Exception
                End Try
            End If
        End If

    End Sub

    ''' <summary>
    ''' priceCat changes only when the dialog returns OK. The link text is then refreshed to match.
    ''' </summary>
    Private Sub OpenPriceLevelPicker(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles PriceSelectLink.LinkClicked

        Dim categoryDialog As New SetPriceCategoryForm

        If categoryDialog.ShowDialog = DialogResult.OK Then

            priceCat = categoryDialog._selectedCategory
            RefreshPriceLevelLabel()

        End If

    End Sub

    ''' <summary>
    ''' Maps priceCat 0, 1 and 2 to the dashboard's level names. An empty name falls back to a fixed
    ''' label. Any other value is shown as level 1.
    ''' </summary>
    Private Sub RefreshPriceLevelLabel()

        Select Case priceCat

            Case 0

                If My.Forms.DashboardForm.PriceLevel1Name = String.Empty Then
                    PriceSelectLink.Text = "General"
                Else
                    PriceSelectLink.Text = My.Forms.DashboardForm.PriceLevel1Name
                End If

                Exit Select

            Case 1

                If My.Forms.DashboardForm.PriceLevel2Name = String.Empty Then
                    PriceSelectLink.Text = "Sale Price 2"
                Else
                    PriceSelectLink.Text = My.Forms.DashboardForm.PriceLevel2Name
                End If

                Exit Select

            Case 2

                If My.Forms.DashboardForm.PriceLevel3Name = String.Empty Then
                    PriceSelectLink.Text = "Sale Price 3"
                Else
                    PriceSelectLink.Text = My.Forms.DashboardForm.PriceLevel3Name
                End If

                Exit Select

            Case Else

                If My.Forms.DashboardForm.PriceLevel1Name = String.Empty Then
                    PriceSelectLink.Text = "General"
                Else
                    PriceSelectLink.Text = My.Forms.DashboardForm.PriceLevel1Name
                End If

                Exit Select

        End Select

    End Sub

    ''' <summary>
    ''' ".5" becomes "0.5". Values of zero, such as "." or ".0", are left as they are.
    ''' </summary>
    Private Sub PrefixLeadingZeroForPercent(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtProdDisc.Leave

        If Val(TxtProdDisc.Text) > 0 Then

            If Trim(TxtProdDisc.Text).StartsWith(".") Then
                TxtProdDisc.Text = "0" + Trim(TxtProdDisc.Text)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Applies the same leading-zero rule to the cess value.
    ''' </summary>
    Private Sub PrefixLeadingZeroForCess(ByVal sender As Object, ByVal e As System.EventArgs) Handles CessCombo.Leave

        If Val(CessCombo.Text) > 0 Then

            If Trim(CessCombo.Text).StartsWith(".") Then
                CessCombo.Text = "0" + Trim(CessCombo.Text)
            End If

        End If

    End Sub

    ''' <summary>
    ''' The cess allows one point and at most two decimals, with the same caret rule as the other
    ''' amount boxes.
    ''' </summary>
    Private Sub FilterCessKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CessCombo.KeyPress

        If Not Char.IsNumber(e.KeyChar) And Not Char.IsControl(e.KeyChar) And e.KeyChar <> "." Then
            e.Handled = True
            Exit Sub
        Else

            If CessCombo.Text.Contains(".") And e.KeyChar = "." Then
                e.Handled = True
            End If

            If CessCombo.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) Then

                If CessCombo.SelectionStart > CessCombo.Text.IndexOf(".") Then

                    Dim decimalPlaces As Integer = (CessCombo.Text.Length - CessCombo.Text.IndexOf("."))

                    If decimalPlaces = 3 Then
                        e.Handled = True

                        Exit Sub
                    End If

                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Typing a percent clears the amount box, so only one form of the discount is in use.
    ''' Programmatic changes leave it alone.
    ''' </summary>
    Private Sub DiscountAllBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DiscountAllBox.TextChanged

        If DiscountAllBox.Focused Then
            DiscountAllAmountBox.Text = ""
        End If

        ' With no subtotal, the cap and leading-zero steps are skipped and the columns are not
        ' recomputed.
        If SubTotal <= 0 Then
            Exit Sub
        End If

        ' For example, "150" becomes "100" and the caret moves to the end. Setting Text raises
        ' this handler again, and that second pass finds nothing left to change.
        If Val(DiscountAllBox.Text) > 100 Then
            DiscountAllBox.Text = "100"
            DiscountAllBox.Select(DiscountAllBox.Text.Length, 0)
        End If
        If Trim(DiscountAllBox.Text).StartsWith(".") Then
            DiscountAllBox.Text = "0" + Trim(DiscountAllBox.Text)
        End If

        ApplyTaxModeColumns()

    End Sub

    ''' <summary>
    ''' The discount-on-all percent allows one point and at most two decimals.
    ''' </summary>
    Private Sub FilterPercentFieldKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DiscountAllBox.KeyPress

        If Not Char.IsNumber(e.KeyChar) And Not Char.IsControl(e.KeyChar) And e.KeyChar <> "." Then
            e.Handled = True
            Exit Sub
        Else

            If DiscountAllBox.Text.Contains(".") And e.KeyChar = "." Then
                e.Handled = True
            End If

            If DiscountAllBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) Then

                If DiscountAllBox.SelectionStart > DiscountAllBox.Text.IndexOf(".") Then

                    Dim decimalPlaces As Integer = (DiscountAllBox.Text.Length - DiscountAllBox.Text.IndexOf("."))

                    If decimalPlaces = 3 Then
                        e.Handled = True

                        Exit Sub
                    End If

                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Unchecking clears both discount values. Clearing DiscountAllBox raises its TextChanged,
    ''' which recomputes the columns when there is a subtotal.
    ''' </summary>
    Private Sub ToggleDiscountFields(ByVal sender As Object, ByVal e As System.EventArgs) Handles ApplyDiscountCheck.CheckedChanged

        If ApplyDiscountCheck.Checked Then
            DiscountAllBox.Visible = True
            DiscountPercentSignLabel.Visible = True
            DiscountOrLabel.Visible = True
            DiscountAllAmountBox.Visible = True
            DiscountAllSignLabel.Visible = True
            DiscountPercentLabel.Visible = True
            DiscountAmountLabel.Visible = True
            DiscountAllBox.Focus()
        Else
            DiscountAllBox.Visible = False
            DiscountPercentSignLabel.Visible = False
            DiscountAllBox.Text = ""
            DiscountOrLabel.Visible = False
            DiscountAllAmountBox.Visible = False
            DiscountAllSignLabel.Visible = False
            DiscountAllAmountBox.Text = ""
            DiscountPercentLabel.Visible = False
            DiscountAmountLabel.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' ShippingAmount is refreshed from the text box on every change. The columns are recomputed
    ''' only when shipping is checked.
    ''' </summary>
    Private Sub ShippingTaxCombo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ShippingTaxCombo.SelectedIndexChanged

        ShippingAmount = Val(TxtShippingAmt.Text)

        If ChkShipping.Checked = True Then
            ApplyTaxModeColumns()
        End If

    End Sub

    Private Sub ShippingTaxCombo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ShippingTaxCombo.TextChanged

        ShippingAmount = Val(TxtShippingAmt.Text)

        ' The tax percent is capped at 100, in the same way as the discount percent.
        If Val(ShippingTaxCombo.Text) > 100 Then
            ShippingTaxCombo.Text = "100"
            ShippingTaxCombo.Select(ShippingTaxCombo.Text.Length, 0)
        End If
        If ChkShipping.Checked = True Then
            ApplyTaxModeColumns()
        End If

    End Sub

    ''' <summary>
    ''' The shipping tax allows one point and at most two decimals.
    ''' </summary>
    Private Sub FilterShippingTaxKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ShippingTaxCombo.KeyPress

        If Not Char.IsNumber(e.KeyChar) And Not Char.IsControl(e.KeyChar) And e.KeyChar <> "." Then
            e.Handled = True
            Exit Sub
        Else

            If ShippingTaxCombo.Text.Contains(".") And e.KeyChar = "." Then
                e.Handled = True
            End If

            If ShippingTaxCombo.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) Then

                If ShippingTaxCombo.SelectionStart > ShippingTaxCombo.Text.IndexOf(".") Then

                    Dim decimalPlaces As Integer = (ShippingTaxCombo.Text.Length - ShippingTaxCombo.Text.IndexOf("."))

                    If decimalPlaces = 3 Then
                        e.Handled = True

                        Exit Sub
                    End If

                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Values above 999 are reset to "0", not to 999. For example, typing "1000" leaves "0".
    ''' </summary>
    Private Sub ClampCessValue(ByVal sender As Object, ByVal e As System.EventArgs) Handles CessCombo.TextChanged

        If Val(CessCombo.Text) > 999 Then
            CessCombo.Text = "0"
            CessCombo.Select(CessCombo.Text.Length, 0)
        End If

    End Sub

    Private Sub BarcodeLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BarcodeLabel.Click

        TxtCode.Focus()

    End Sub

    ''' <summary>
    ''' Fills VariableDList with each active product name as the key and its lower-case form as the
    ''' value. This lets FilterSuggestions match without lower-casing the names on every keystroke.
    ''' It must run before any suggestions are shown.
    ''' </summary>
    Private Sub LoadActiveItemsIndex()

        _activeItems = BillingData.LoadLookupTable("activeitem")
        If _activeItems.Rows.Count > 0 Then
            _hasActiveItems = True
        End If

        For Each itemRow As DataRow In _activeItems.Rows
            VariableDList.Add(itemRow("ProductName").ToString(), itemRow("ProductName").ToString().ToLower())
        Next

    End Sub

    ''' <summary>
    ''' Substring matching that ignores case. For example, "cab" matches "Cable Tie". Every text
    ''' change marks the item as not selected and not loaded.
    ''' </summary>
    Private Sub FilterSuggestions(ByVal sender As Object, ByVal e As System.EventArgs) Handles ItemBox.TextChanged

        _itemSelected = False
        _itemLoaded = False
        If Trim(ItemBox.Text).Count() > 0 Then

            ItemsList.Items.Clear()
            If _hasActiveItems Then
                Dim searchText As String = Trim(ItemBox.Text).ToLower

                ' BeginUpdate and EndUpdate stop the list repainting while it is refilled.
                ItemsList.BeginUpdate()
                For Each pair As KeyValuePair(Of String, String) In VariableDList

                    Dim lowerName As String = pair.Value

                    If lowerName.Contains(searchText) Then

                        ItemsList.Items.Add(pair.Key)

                    End If
                Next
                ItemsList.EndUpdate()

                ' The height is 20 pixels per match below ten matches, for example 60 for three,
                ' and 145 for ten or more. _isSaving is set True whenever matches are shown.
                If ItemsList.Items.Count > 0 Then
                    If ItemsList.Items.Count < 10 Then
                        ItemsList.Height = 20 * ItemsList.Items.Count
                    Else
                        ItemsList.Height = 145
                    End If
                    ItemsList.Visible = True
                    _isSaving = True
                    Exit Sub
                Else
                    ' When no active items are loaded, the list is cleared but its visibility is
                    ' not changed.
                    ItemsList.Visible = False
                End If

            End If

        Else

            HideSuggestions()

        End If

    End Sub

    ''' <summary>
    ''' Hides the list and empties it, so stale matches are not shown when it next appears.
    ''' </summary>
    Private Sub HideSuggestions()

        ItemsList.Visible = False
        ItemsList.Items.Clear()

    End Sub

End Class
