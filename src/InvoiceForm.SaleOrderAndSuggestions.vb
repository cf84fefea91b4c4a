' Fills and drives a sales invoice form. LoadSaleOrder copies a saved sale order's header into the
' form controls, loads its non-deleted item lines into _itemsTable and binds that table to
' ItemsGridView. LoadClientByMobile fills the client fields from an earlier invoice with the same
' mobile number. Other handlers keep the discount, shipping tax and cess boxes to numeric text
' with at most two decimals, clear the other discount box when one is typed into, and rerun
' ApplyTaxModeLayout after a change. A product search box filters an in-memory ProductLookup and
' shows matches in ItemsListBox; the IsSuggestionFocused flag lets focus move into that list
' without the Leave handler hiding it, and each pick runs ProcessItemCode.
Imports System.Data.SqlServerCe

Partial Public Class InvoiceForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the form from one SaleOrderRegister row and its SaleOrderParticulars lines. The header
    ''' is read through the shared _connection. The lines are read through a separate connection
    ''' built from _connectionString, which stays open only for the Fill. The header fields are set
    ''' before the grid is bound, and ApplyTaxModeLayout runs last, so the layout pass sees every
    ''' loaded row.
    ''' </summary>
    Private Sub LoadSaleOrder(orderId As String)

        Dim query As String
        ' An empty id closes the form before _connection is opened, so this exit leaves no
        ' connection open.
        If orderId = "" Then
            MessageBox.Show("Invalid Input Received!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            Exit Sub
        End If

        _connection.Open()
        Dim accountName As String = String.Empty
        Dim clientName As String = String.Empty
        Dim orderType As String = String.Empty
        query = "Select * from SaleOrderRegister where Id = @Id"
        Dim command As New SqlCeCommand(query, _connection)
        command.Parameters.AddWithValue("Id", orderId)
        Dim reader As SqlCeDataReader = command.ExecuteReader
        ' Only the first matching row is read. If no row matches, the controls keep their values
        ' and the item query below still runs with the same id.
        If reader.Read Then
            If Not reader.Item("OrderType") Is DBNull.Value Then
                ' DocLinkType and DocLinkId are set only when OrderType is present, which links
                ' the invoice to this sale order. FindStringExact returns -1 when no entry
                ' matches, so an unknown type leaves the combo with no selection, and it is locked
                ' either way.
                DocLinkType = "SO"
                DocLinkId = orderId
                TypeComboBox.SelectedIndex = TypeComboBox.FindStringExact(reader.Item("OrderType"))
                TypeComboBox.Enabled = False
            End If

            If Not reader.Item("MobileNo") Is DBNull.Value Then
                MobileTextBox.Text = reader.Item("MobileNo").ToString
            End If

            ' A non-null AccountId routes the order to a customer account and fills ClientCombo.
            ' Without one the order is billed to cash and the name goes into the free-text
            ' ClientBox instead.
            If Not reader.Item("AccountId") Is DBNull.Value Then
                BillToComboBox.SelectedItem = "Customer A/c"

                If Not reader.Item("ClientName") Is DBNull.Value Then
                    ' OnClientChanged is detached while the name is set from code, so this
                    ' assignment does not run it. It is reattached straight after, so later user
                    ' picks still reach it.
                    RemoveHandler ClientCombo.SelectedIndexChanged, AddressOf OnClientChanged
                    ClientCombo.Text = reader.Item("ClientName").ToString
                    AddHandler ClientCombo.SelectedIndexChanged, AddressOf OnClientChanged

                    clientName = reader.Item("ClientName").ToString
                    ShowAccountBalance(reader.Item("AccountId").ToString)
                End If
            Else
                BillToComboBox.SelectedItem = "Cash A/c"
                If Not reader.Item("ClientName") Is DBNull.Value Then
                    ClientBox.Text = reader.Item("ClientName").ToString
                    clientName = reader.Item("ClientName").ToString
                End If
            End If

            If Not reader.Item("State") Is DBNull.Value Then
                StateComboBox.Text = reader.Item("State").ToString
            End If

            If Not reader.Item("Address") Is DBNull.Value Then
                AddressTextBox.Text = reader.Item("Address").ToString
            End If

            If Not reader.Item("ClientGSTIN") Is DBNull.Value Then
                ClientGstinTextBox.Text = reader.Item("ClientGSTIN").ToString
            End If
            If Not reader.Item("DeliveryTerms") Is DBNull.Value Then
                DeliveryTermsBox.Text = reader.Item("DeliveryTerms").ToString
            End If

            If Not reader.Item("Remarks") Is DBNull.Value Then
                RemarksBox.Text = reader.Item("Remarks").ToString
            End If

            ' The shipping tax rate is read only when a shipping amount exists; an order with a
            ' rate but no amount loads neither.
            If Not reader.Item("ShippingAmt") Is DBNull.Value Then
                ShippingAmountBox.Text = reader.Item("ShippingAmt").ToString

                If Not reader.Item("ShippingTaxRate") Is DBNull.Value Then
                    ShippingTaxBox.Text = reader.Item("ShippingTaxRate").ToString
                End If
            End If

            If Not reader.Item("DiscountAmt") Is DBNull.Value Then
                ' OnDiscountAmountChanged2 is detached so that setting the saved amount does not
                ' run its recalculation and clearing logic while the form is only half filled.
                RemoveHandler AllDiscountAmountBox.TextChanged, AddressOf OnDiscountAmountChanged2
                AllDiscountAmountBox.Text = reader.Item("DiscountAmt").ToString
                AddHandler AllDiscountAmountBox.TextChanged, AddressOf OnDiscountAmountChanged2
            End If

            If Not reader.Item("TotalAmount") Is DBNull.Value Then
                TotalAmount = reader.Item("TotalAmount")
            End If

            ' The reference is shown only when both DocReference and DocReferenceNo are non-null,
            ' and it is always shown under the "Reference No." option.
            If Not reader.Item("DocReference") Is DBNull.Value Then
                If Not reader.Item("DocReferenceNo") Is DBNull.Value Then
                    ReferenceCombo.SelectedItem = "Reference No."
                    ReferenceBox.Text = reader.Item("DocReferenceNo").ToString
                End If
            End If
            If Not reader.Item("ShippingCessRate") Is DBNull.Value Then
                ShippingCessRate = reader.Item("ShippingCessRate").ToString
            End If

            ' A missing or empty stored cess rate falls back to Defaults.DefaultDiscount, so
            ' ShippingCessRate is never left empty after a header row is read.
            If ShippingCessRate = String.Empty OrElse ShippingCessRate = "" Then ShippingCessRate = Defaults.DefaultDiscount

        End If
        reader.Close()

        ' Deleted = 0 drops removed lines, and ordering by Id keeps the lines in the order they
        ' were entered. This matters because rowNumber below numbers them 1, 2, 3 in that order.
        query = "SELECT * from SaleOrderParticulars where OrderTranId = @Id and Deleted = 0 Order By Id ASC"
        Dim orderItems As New DataTable

        Using connection As New SqlCeConnection(_connectionString)
            Using itemsCommand As New SqlCeCommand(query, connection)
                itemsCommand.Parameters.AddWithValue("@Id", orderId)
                Using adapter As New SqlCeDataAdapter(itemsCommand)
                    adapter.Fill(orderItems)
                End Using
            End Using
        End Using
        _connection.Close()

        Dim rowNumber As Integer = 1
        Dim itemId As String = String.Empty
        Dim itemName As String = String.Empty
        Dim unit As String = String.Empty
        Dim qty As String = String.Empty
        Dim salePrice As String = String.Empty
        Dim netPrice As String = String.Empty
        Dim discount As String = String.Empty
        Dim amount As String = String.Empty
        Dim cgstRate As String = String.Empty
        Dim sgstRate As String = String.Empty
        Dim igstRate As String = String.Empty
        Dim description As String = String.Empty
        Dim displayName As String = String.Empty
        Dim mrp As String = String.Empty
        Dim cessRate As String = String.Empty
        Dim uiUom As String = String.Empty
        Dim uiQty As String = String.Empty

        For Each row As DataRow In orderItems.Rows
            ' Every per-row variable is reset so no value carries over from the previous line.
            ' netPrice is not in this list, but both branches of the discount check below assign
            ' it.
            itemId = String.Empty : itemName = String.Empty : unit = String.Empty : qty = String.Empty : salePrice = String.Empty : discount = String.Empty : amount = String.Empty : cgstRate = String.Empty : sgstRate = String.Empty : igstRate = String.Empty : description = String.Empty : displayName = String.Empty : mrp = String.Empty : cessRate = String.Empty
            uiUom = String.Empty : uiQty = String.Empty
            itemId = row.Item("ItemId").ToString
            itemName = row.Item("ItemName").ToString
            unit = row.Item("Unit").ToString
            qty = row.Item("Qty").ToString
            salePrice = row.Item("SalePrice").ToString
            discount = row.Item("Discount").ToString
            amount = row.Item("Amount").ToString
            cgstRate = row.Item("CGSTRate").ToString
            sgstRate = row.Item("SGSTRate").ToString
            igstRate = row.Item("IGSTRate").ToString
            description = row.Item("Description").ToString
            mrp = row.Item("MRP").ToString
            cessRate = row.Item("CessRate").ToString
            uiUom = row.Item("UIUoM").ToString
            uiQty = row.Item("UIQty").ToString
            ' ToString of a DBNull gives an empty string, so both checks send a missing or blank
            ' UI unit or quantity back to the stored Unit or Qty. For example, a null UIQty with
            ' Qty "5" gives uiQty "5".
            If row.Item("UIUoM") Is DBNull.Value Then
                uiUom = unit
            ElseIf row.Item("UIUoM").ToString = "" Then
                uiUom = unit
            End If

            If row.Item("UIQty") Is DBNull.Value Then
                uiQty = qty
            ElseIf row.Item("UIQty").ToString = "" Then
                uiQty = qty
            End If

            ' The grid label is the bare name when there is no description. When
            ' Defaults.ShowBarcode is on, the description is always added on a second line.
            ' Otherwise the per-item IsPrintDescEnabled setting decides whether it is added.
            If description = "" Then
                displayName = itemName
            ElseIf Defaults.ShowBarcode = True Then
                displayName = itemName & System.Environment.NewLine & description
            Else
                If AppUtilities.IsPrintDescEnabled(itemId) = False Then
                    displayName = itemName
                Else
                    displayName = itemName & System.Environment.NewLine & description
                End If
            End If

            ' Net price is the sale price less the percent discount, rounded to two places. For
            ' example, sale price 200 and discount 10 give 200 * 10 / 100 = 20, then 200 - 20 =
            ' 180, shown as 180.00. A blank or zero discount keeps the sale price as is.
            If discount = String.Empty OrElse Val(discount) = 0 Then
                netPrice = salePrice
            Else
                Dim discountedPrice As Decimal = Val(salePrice) * Val(discount) / 100
                discountedPrice = Val(salePrice) - Convert.ToDouble(discountedPrice)
                netPrice = Decimal.Round(discountedPrice, 2)
            End If

            ' The values are positional, so their order must match the column order of
            ' _itemsTable. itemId and salePrice must hold numeric text because CInt and CDec
            ' convert strictly, while mrp goes through Val, which turns non-numeric text into 0.
            _itemsTable.Rows.Add(rowNumber, CInt(itemId), itemName, unit, qty, CDec(salePrice), amount, cgstRate, sgstRate, igstRate, discount, description, displayName, String.Empty, CDec(netPrice), Val(mrp), String.Empty, cessRate, 0, uiUom, uiQty)
            rowNumber = rowNumber + 1
        Next
        ' The grid is bound after all rows are added, and its selection is cleared so no line
        ' starts highlighted.
        ItemsGridView.DataSource = _itemsTable
        ItemsGridView.ClearSelection()
        GenerateInvoiceNumber(CurrentVoucherId)
        ApplyTaxModeLayout()

    End Sub
    ''' <summary>
    ''' Labels the price menu item with the price level name set on DashboardForm for _priceCategory
    ''' 0, 1 or 2. An empty name falls back to a fixed caption, and any other category is labelled
    ''' like level 0.
    ''' </summary>
    Private Sub UpdatePriceLabel()
        Select Case _priceCategory
            Case 0
                If My.Forms.DashboardForm.PriceLevel1Name = String.Empty Then
                    GeneralMenuItem.Text = "General"
                Else
                    GeneralMenuItem.Text = My.Forms.DashboardForm.PriceLevel1Name
                End If

            Case 1
                If My.Forms.DashboardForm.PriceLevel2Name = String.Empty Then
                    GeneralMenuItem.Text = "Sale Price 2"
                Else
                    GeneralMenuItem.Text = My.Forms.DashboardForm.PriceLevel2Name
                End If
            Case 2
                If My.Forms.DashboardForm.PriceLevel3Name = String.Empty Then
                    GeneralMenuItem.Text = "Sale Price 3"
                Else
                    GeneralMenuItem.Text = My.Forms.DashboardForm.PriceLevel3Name
                End If
            Case Else
                If My.Forms.DashboardForm.PriceLevel1Name = String.Empty Then
                    GeneralMenuItem.Text = "General"
                Else
                    GeneralMenuItem.Text = My.Forms.DashboardForm.PriceLevel1Name
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Looks up the client details of an earlier sale invoice by mobile number. Only the first row
    ''' the reader returns is used, and the query sets no order. With no match, the fields keep
    ''' whatever they already held. It fills ClientBox, not ClientCombo, so the result lands in the
    ''' cash client field.
    ''' </summary>
    Private Sub LoadClientByMobile(mobileNo As String)
        Dim query As String

        _connection.Open()

        query = "Select ClientName, Address, ClientState, ClientGSTIN from SaleInvoices where MobileNo = @MobileNo"
        Dim command As New SqlCeCommand(query, _connection)
        command.Parameters.AddWithValue("MobileNo", mobileNo)

        Dim reader As SqlCeDataReader = command.ExecuteReader()
        If reader.Read Then
            If Not reader.Item("ClientName") Is DBNull.Value Then
                ClientBox.Text = reader.Item("ClientName").ToString
            End If

            If Not reader.Item("Address") Is DBNull.Value Then
                AddressTextBox.Text = reader.Item("Address").ToString
            End If

            If Not reader.Item("ClientState") Is DBNull.Value Then
                StateComboBox.Text = reader.Item("ClientState").ToString
            End If

            If Not reader.Item("ClientGSTIN") Is DBNull.Value Then
                ClientGstinTextBox.Text = reader.Item("ClientGSTIN").ToString
            End If
        End If
        reader.Close()
        _connection.Close()
    End Sub
    ''' <summary>
    ''' Clears the stored expiry and hides its label first, so a stale date never remains after the
    ''' serial changes. The lookup runs only when Defaults.ShowUnitColumn is on and both the item
    ''' name and the serial are non-blank.
    ''' </summary>
    Private Sub UpdateExpiryLabel(sender As Object, e As System.EventArgs) Handles SerialNumberBox.TextChanged
        ExpiryDate = String.Empty
        ExpiryDateLabel.Visible = False
        If Defaults.ShowUnitColumn AndAlso Trim(ItemTextBox.Text) <> "" And Trim(SerialNumberBox.Text) <> "" Then
            ExpiryDate = BillingData.GetSerialExpiryDate(BillingData.GetProductIdByName(Trim(ItemTextBox.Text)), Trim(SerialNumberBox.Text))
            If ExpiryDate <> String.Empty Then
                ExpiryDateLabel.Visible = True
                ' CDate parses the returned text, and the label shows it as a two-digit day, a
                ' short month name and a two-digit year.
                ExpiryDateLabel.Text = "Expiry : " & Format(CDate(ExpiryDate), "dd-MMM-yy")
            Else
                ExpiryDateLabel.Visible = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' Relabels the transaction field for the chosen payment mode. Cash disables the field, and
    ''' every other mode, including unlisted ones, enables it. Every branch blanks the field, so a
    ''' reference typed for one mode never carries over to another.
    ''' </summary>
    Private Sub UpdatePaymentFields(sender As Object, e As System.EventArgs) Handles PaymentModeBox.SelectedIndexChanged
        Select Case PaymentModeBox.SelectedItem
            Case "Cash"
                TransactionIdCaption.Text = "Txn. ID"
                TransactionIdBox.Enabled = False
                TransactionIdBox.Text = ""
            Case "Cheque"
                TransactionIdCaption.Text = "Cheq. No."
                TransactionIdBox.Enabled = True
                TransactionIdBox.Text = ""
            Case "Card Payment"
                TransactionIdCaption.Text = "Last 5 Digit"
                TransactionIdBox.Enabled = True
                TransactionIdBox.Text = ""
            Case "Mobile Wallet"
                TransactionIdCaption.Text = "Txn. ID"
                TransactionIdBox.Enabled = True
                TransactionIdBox.Text = ""
            Case "Demand Draft"
                TransactionIdCaption.Text = "D.D. No."
                TransactionIdBox.Enabled = True
                TransactionIdBox.Text = ""
            Case "Bank Transfer"
                TransactionIdCaption.Text = "Txn. ID"
                TransactionIdBox.Enabled = True
                TransactionIdBox.Text = ""
            Case Else
                TransactionIdCaption.Text = "Txn. ID"
                TransactionIdBox.Enabled = True
                TransactionIdBox.Text = ""
        End Select
    End Sub
    Private Sub RefreshSummary(sender As Object, e As EventArgs) Handles AmountPaidBox.TextChanged
        UpdateBalanceLabel()
    End Sub

    ''' <summary>
    ''' Adds a leading zero to a decimal typed without one: ".5" becomes "0.5". Blank text, a lone
    ''' dot, or a zero value is left as typed.
    ''' </summary>
    Private Sub ProductDiscountBox_Leave(sender As Object, e As System.EventArgs) Handles ProductDiscountBox.Leave
        If Val(ProductDiscountBox.Text) <= 0 Then Exit Sub
        If Trim(ProductDiscountBox.Text).StartsWith(".") Then
            ProductDiscountBox.Text = "0" & Trim(ProductDiscountBox.Text)
        End If
    End Sub
    Private Sub CessBox_Leave(sender As Object, e As System.EventArgs) Handles CessBox.Leave
        If Val(CessBox.Text) <= 0 Then Exit Sub
        If Trim(CessBox.Text).StartsWith(".") Then
            CessBox.Text = "0" & Trim(CessBox.Text)
        End If
    End Sub
    ''' <summary>
    ''' Allows only digits, control keys and one dot, with at most two digits after the dot. For
    ''' example, with "12.34" the dot is at index 2 and 5 - 2 = 3, so another digit is refused when
    ''' the caret sits after the dot. Digits before the dot are still allowed.
    ''' </summary>
    Private Sub CessBox_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles CessBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Exit Sub
        End If

        If CessBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If

        If CessBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) Then
            If CessBox.SelectionStart > CessBox.Text.IndexOf(".") Then
                If CessBox.Text.Length - CessBox.Text.IndexOf(".") = 3 Then
                    e.Handled = True
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Typing a percent clears the amount box, so only one form of overall discount is in force.
    ''' The Focused check stops this when the text is set from code.
    ''' </summary>
    Private Sub OnDiscountPercentChanged2(sender As Object, e As System.EventArgs) Handles AllDiscountBox.TextChanged
        If AllDiscountBox.Focused = True Then AllDiscountAmountBox.Text = ""
        If DiscountValue <= 0 Then Exit Sub

        ' A percent over 100 is replaced by "100". That assignment runs this handler again, but
        ' Val is then not above 100, so it stops. The caret is moved to the end because setting
        ' Text resets it to the start.
        If Val(AllDiscountBox.Text) > 100 Then
            AllDiscountBox.Text = "100"
            AllDiscountBox.Select(AllDiscountBox.Text.Length, 0)
        End If

        If Trim(AllDiscountBox.Text).StartsWith(".") Then
            Dim normalizedText As String = "0" & Trim(AllDiscountBox.Text)
            AllDiscountBox.Text = normalizedText
            AllDiscountBox.Select(AllDiscountBox.Text.Length, 0)
        End If

        ' The layout and totals are rerun only when DiscountValue is positive, because of the exit
        ' above.
        ApplyTaxModeLayout()

    End Sub
    ''' <summary>
    ''' Same key rules as the cess box: digits, control keys, one dot, and at most two decimal
    ''' places.
    ''' </summary>
    Private Sub FilterDiscountPercentKeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles AllDiscountBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Exit Sub
        End If

        If AllDiscountBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If

        If AllDiscountBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) Then
            If AllDiscountBox.SelectionStart > AllDiscountBox.Text.IndexOf(".") Then
                If AllDiscountBox.Text.Length - AllDiscountBox.Text.IndexOf(".") = 3 Then
                    e.Handled = True
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' ShippingTaxBox has both a selection handler and a text handler. Each one rereads the
    ''' shipping amount through Val, which gives 0 for blank text, before the layout is rerun.
    ''' </summary>
    Private Sub ShippingTaxBox_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles ShippingTaxBox.SelectedIndexChanged
        ShippingAmount = Val(ShippingAmountBox.Text)
        ApplyTaxModeLayout()
    End Sub
    Private Sub OnShippingTaxRateChanged(sender As Object, e As System.EventArgs) Handles ShippingTaxBox.TextChanged
        ShippingAmount = Val(ShippingAmountBox.Text)

        ' The shipping tax rate is capped at 100 in the same way as the discount percent, with the
        ' caret moved back to the end.
        If Val(ShippingTaxBox.Text) > 100 Then
            ShippingTaxBox.Text = "100"
            ShippingTaxBox.Select(ShippingTaxBox.Text.Length, 0)
        End If
        ApplyTaxModeLayout()
    End Sub
    Private Sub FilterShippingTaxRateKeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles ShippingTaxBox.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Exit Sub
        End If

        If ShippingTaxBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If

        If ShippingTaxBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) Then
            If ShippingTaxBox.SelectionStart > ShippingTaxBox.Text.IndexOf(".") Then
                If ShippingTaxBox.Text.Length - ShippingTaxBox.Text.IndexOf(".") = 3 Then
                    e.Handled = True
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' A cess value above 999 is reset to "0", not capped. For example, typing "1000" leaves "0".
    ''' </summary>
    Private Sub CessBox_TextChanged(sender As Object, e As System.EventArgs) Handles CessBox.TextChanged
        If Val(CessBox.Text) > 999 Then
            CessBox.Text = "0"
            CessBox.Select(CessBox.Text.Length, 0)
        End If
    End Sub
    ''' <summary>
    ''' Mirrors the percent handler: typing an amount clears the percent box, and the layout reruns
    ''' only when DiscountValue is positive.
    ''' </summary>
    Private Sub OnDiscountAmountChanged2(sender As Object, e As System.EventArgs) Handles AllDiscountAmountBox.TextChanged
        If AllDiscountAmountBox.Focused = True Then AllDiscountBox.Text = ""
        If DiscountValue <= 0 Then Exit Sub
        ApplyTaxModeLayout()
    End Sub
    Private Sub FocusNextField(sender As Object, e As System.EventArgs) Handles BarcodeLabel.Click
        CodeTextBox.Focus()
    End Sub
    ''' <summary>
    ''' Keeps the discount amount to numeric text with at most two decimal places, using the same
    ''' checks as the other numeric boxes.
    ''' </summary>
    Private Sub FilterDiscountAmountKeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles AllDiscountAmountBox.KeyPress

        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Exit Sub
        End If


        If AllDiscountAmountBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True

        End If


        If AllDiscountAmountBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) Then
            If AllDiscountAmountBox.SelectionStart > AllDiscountAmountBox.Text.IndexOf(".") Then
                If AllDiscountAmountBox.Text.Length - AllDiscountAmountBox.Text.IndexOf(".") = 3 Then
                    e.Handled = True
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Builds ProductLookup from the "activeitem" lookup table. Each key is the product name as
    ''' shown, and its value is the lowercased name used for matching. HasActiveItems is set only
    ''' when rows exist and is not cleared here.
    ''' </summary>
    Private Sub LoadProductLookup()
        ActiveItems = BillingData.LoadLookupTable("activeitem")

        If ActiveItems.Rows.Count > 0 Then HasActiveItems = True

        For Each itemRow As DataRow In ActiveItems.Rows
            ProductLookup.Add(itemRow.Item("ProductName").ToString, itemRow.Item("ProductName").ToString.ToLower)
        Next
    End Sub
    ''' <summary>
    ''' Each edit resets IsTabNavigating and IsListSuppressed. Non-blank text rebuilds the list from
    ''' names containing the lowercased search text anywhere, so "oil" matches "Coconut Oil". Blank
    ''' text hides and empties the list.
    ''' </summary>
    Private Sub FilterProductSuggestions(sender As Object, e As System.EventArgs) Handles ItemTextBox.TextChanged
        IsTabNavigating = False
        IsListSuppressed = False
        Dim searchText As String
        If Trim(ItemTextBox.Text).Count > 0 Then
            ItemsListBox.Items.Clear()

            If HasActiveItems = True Then
                searchText = Trim(ItemTextBox.Text).ToLower

                ItemsListBox.BeginUpdate()
                For Each product As KeyValuePair(Of String, String) In ProductLookup
                    If product.Value.Contains(searchText) Then ItemsListBox.Items.Add(product.Key)
                Next
                ItemsListBox.EndUpdate()

                ' The list grows 20 pixels per item below ten items, so four matches give a height
                ' of 80. At ten or more items it is fixed at 145. Showing it sets
                ' IsSuggestionFocused so the Leave handler lets focus move into it.
                If ItemsListBox.Items.Count > 0 Then
                    If ItemsListBox.Items.Count < 10 Then
                        ItemsListBox.Height = 20 * ItemsListBox.Items.Count
                    Else
                        ItemsListBox.Height = 145
                    End If
                    ItemsListBox.Visible = True
                    IsSuggestionFocused = True
                Else
                    ItemsListBox.Visible = False
                End If
            End If
        Else
            HideSuggestions()
        End If
    End Sub
    Private Sub HideSuggestions()
        ItemsListBox.Visible = False
        ItemsListBox.Items.Clear()
    End Sub
    ''' <summary>
    ''' Enter moves to the next control, and Tab jumps to the unit combo and closes the list. Down
    ''' or PageDown selects the first suggestion, and Up or PageUp selects the last. When the list
    ''' is hidden, these keys first fill it with every product, not just the matches.
    ''' </summary>
    Private Sub OnProductSearchKeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles ItemTextBox.KeyDown
        If e.KeyCode = Keys.Enter OrElse e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(sender, True, True, True, True)
            e.Handled = True
        ElseIf e.KeyCode = Keys.Tab Then
            UomComboBox.Focus()
            HideSuggestions()
            e.Handled = True
        ElseIf e.KeyCode = Keys.PageDown OrElse e.KeyCode = Keys.Down Then
            If ItemsListBox.Visible Then
                ItemsListBox.SelectedIndex = 0
                IsSuggestionFocused = True
                ItemsListBox.Focus()
                e.Handled = True
            Else
                If ProductLookup.Count > 0 Then ItemsListBox.Visible = True
                ItemsListBox.BeginUpdate()
                For Each product As KeyValuePair(Of String, String) In ProductLookup
                    ItemsListBox.Items.Add(product.Key)
                Next
                ItemsListBox.EndUpdate()

                If ItemsListBox.Items.Count > 0 Then
                    If ItemsListBox.Items.Count < 10 Then
                        ItemsListBox.Height = 20 * ItemsListBox.Items.Count
                    Else
                        ItemsListBox.Height = 145
                    End If
                    ItemsListBox.SelectedIndex = 0
                    IsSuggestionFocused = True
                    ItemsListBox.Focus()
                End If
                e.Handled = True
            End If
        ElseIf e.KeyCode = Keys.PageUp OrElse e.KeyCode = Keys.Up Then
            If ItemsListBox.Visible Then
                ItemsListBox.SelectedIndex = ItemsListBox.Items.Count - 1
                IsSuggestionFocused = True
                ItemsListBox.Focus()
                e.Handled = True
            Else
                If ProductLookup.Count > 0 Then ItemsListBox.Visible = True
                ItemsListBox.BeginUpdate()
                For Each product As KeyValuePair(Of String, String) In ProductLookup
                    ItemsListBox.Items.Add(product.Key)
                Next
                ItemsListBox.EndUpdate()

                If ItemsListBox.Items.Count > 0 Then
                    If ItemsListBox.Items.Count < 10 Then
                        ItemsListBox.Height = 20 * ItemsListBox.Items.Count
                    Else
                        ItemsListBox.Height = 145
                    End If
                    ItemsListBox.SelectedIndex = ItemsListBox.Items.Count - 1
                    IsSuggestionFocused = True
                    ItemsListBox.Focus()
                End If
                e.Handled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Enter copies the picked name into the search box, which fires FilterProductSuggestions and
    ''' shows the list again. HideSuggestions therefore comes last, after ProcessItemCode, to close
    ''' the list that the text change reopened.
    ''' </summary>
    Private Sub OnSuggestionKeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles ItemsListBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            ItemTextBox.Text = ItemsListBox.SelectedItem
            UomComboBox.Focus()
            ProcessItemCode()
            HideSuggestions()
            e.Handled = True
        ElseIf e.KeyCode = Keys.Escape Then
            HideSuggestions()
            e.Handled = True
        End If
    End Sub
    Private Sub OnSuggestionMouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles ItemsListBox.MouseClick
        ' Acts only when an item is actually selected, so a click on empty list space does
        ' nothing.
        If ItemsListBox.Items.Count > 0 And ItemsListBox.SelectedIndex > -1 Then
            ItemTextBox.Text = ItemsListBox.SelectedItem
            ProcessItemCode()
            UomComboBox.Focus()
            HideSuggestions()
        End If
    End Sub
    ''' <summary>
    ''' A Leave caused by focus moving into the suggestion list only consumes the
    ''' IsSuggestionFocused flag and keeps the list open. Any other Leave hides the list and resets
    ''' a LightSalmon highlight back to the normal window colour.
    ''' </summary>
    Private Sub OnProductSearchLeave(sender As Object, e As System.EventArgs) Handles ItemTextBox.Leave
        If IsSuggestionFocused Then
            IsSuggestionFocused = False
            Exit Sub
        End If
        HideSuggestions()

        If ItemTextBox.BackColor = Color.LightSalmon Then ItemTextBox.BackColor = SystemColors.Window
    End Sub
    ''' <summary>
    ''' Tab in the list picks the selected item just as Enter does. Marking Tab as an input key
    ''' keeps the form from treating it as ordinary focus navigation.
    ''' </summary>
    Private Sub OnSuggestionPreviewKeyDown(sender As Object, e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles ItemsListBox.PreviewKeyDown
        If e.KeyData = Keys.Tab Then
            ItemTextBox.Text = ItemsListBox.SelectedItem
            ProcessItemCode()
            UomComboBox.Focus()
            HideSuggestions()
            e.IsInputKey = True
        End If
    End Sub
    ''' <summary>
    ''' Tab in the search box processes the typed item and moves to the unit combo, unless
    ''' IsTabNavigating is set. TextChanged clears that flag on every edit.
    ''' </summary>
    Private Sub OnProductSearchPreviewKeyDown(sender As Object, e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles ItemTextBox.PreviewKeyDown
        If Not IsTabNavigating AndAlso e.KeyData = Keys.Tab Then
            ProcessItemCode()
            UomComboBox.Focus()
            HideSuggestions()
            e.IsInputKey = True
        End If
    End Sub

End Class
