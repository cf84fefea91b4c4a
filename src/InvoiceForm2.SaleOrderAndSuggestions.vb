' Loads a saved sale order into the invoice form and runs the form's input handlers for price
' level, discounts, shipping tax, cess, payment mode and the item-name suggestion list. LoadOrder2
' reads the order header through the shared _sqlConnection and fills the header controls. It then
' reads the order's live line items through a separate connection into ItemsTable and finishes
' with GenerateInvoiceNumber and ApplyTaxLayout. The numeric handlers filter keystrokes to
' decimals with at most two places, clamp values, and call ApplyTaxLayout once a total exists.
' Each path that accepts a suggestion from ItemList copies it into ItemTextBox, calls
' ProcessEnteredCode, and then hides the list.
Imports System.Data.SqlServerCe

Partial Public Class InvoiceForm2
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Copies one SaleOrderRegister row and its SaleOrderParticulars rows into the form, so that
    ''' the order can be invoiced. Only the first header row the reader returns is used. If no row
    ''' matches, the header controls keep their current values, but the line-item query still runs.
    ''' </summary>
    Private Sub LoadOrder2(orderId As String)

        ' With an empty id there is nothing to load, so the form closes itself instead of staying
        ' open half filled.
        If orderId = "" Then
            MessageBox.Show("Invalid Input Received!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            Exit Sub
        End If

        _sqlConnection.Open()

        Dim sql = "Select * from SaleOrderRegister where Id = @Id"
        Dim orderCommand As SqlCeCommand = New SqlCeCommand(sql, _sqlConnection)


        ' The id is passed as a parameter, never concatenated into the SQL text.
        orderCommand.Parameters.AddWithValue("Id", CType(orderId, String))

        Dim reader As SqlCeDataReader = orderCommand.ExecuteReader()

        'Fill Data Collected from Database in Text Box and other Controls
        If reader.Read() Then
            ' A non-null OrderType marks the invoice as linked to this order: DocLinkType "SO" and
            ' DocLinkId record the link, and the type combo is locked so the linked type can't be
            ' changed.
            If reader("OrderType") IsNot DBNull.Value Then '** Sale Order ID
                DocLinkType = "SO"
                DocLinkId = orderId
                TypeComboBox.SelectedIndex = TypeComboBox.FindStringExact(CType(reader("OrderType"), String))
                TypeComboBox.Enabled = False
            End If
            If reader("MobileNo") IsNot DBNull.Value Then
                MobileTextBox.Text = reader("MobileNo").ToString()
            End If
            ' A non-null AccountId means the order belongs to a registered client, which is shown
            ' through the client combo. Otherwise the order is treated as a guest sale, and the
            ' name goes into the free-text box.
            If reader("AccountId") IsNot DBNull.Value Then
                ClientRadioButton.Checked = True
                If reader("ClientName") IsNot DBNull.Value Then
                    ' OnClientChanged is detached while the name is written, because setting the
                    ' combo text can raise SelectedIndexChanged. The balance for the stored
                    ' AccountId is then shown directly.
                    RemoveHandler ClientComboBox.SelectedIndexChanged, AddressOf OnClientChanged
                    ClientComboBox.Text = reader("ClientName").ToString()
                    AddHandler ClientComboBox.SelectedIndexChanged, AddressOf OnClientChanged
                    ShowAccountBalance(reader("AccountId").ToString())
                End If
            Else
                GuestRadioButton.Checked = True
                If reader("ClientName") IsNot DBNull.Value Then
                    ClientNameTextBox.Text = reader("ClientName").ToString()
                End If

            End If

            If reader("State") IsNot DBNull.Value Then
                StateComboBox.Text = reader("State").ToString()
            End If

            If reader("Address") IsNot DBNull.Value Then
                AddressTextBox.Text = reader("Address").ToString()
            End If

            If reader("ClientGSTIN") IsNot DBNull.Value Then
                ClientGstinTextBox.Text = reader("ClientGSTIN").ToString()
            End If

            If reader("DeliveryTerms") IsNot DBNull.Value Then
                DeliveryTermsTextBox.Text = reader("DeliveryTerms").ToString()
            End If

            If reader("Remarks") IsNot DBNull.Value Then
                RemarksTextBox.Text = reader("Remarks").ToString()
            End If

            If reader("ShippingAmt") IsNot DBNull.Value Then
                ShippingCheckBox.Checked = True
                ShippingAmountTextBox.Text = reader("ShippingAmt").ToString()
                If reader("ShippingTaxRate") IsNot DBNull.Value Then
                    ShippingTaxComboBox.Text = reader("ShippingTaxRate").ToString()
                End If
            End If

            If reader("DiscountAmt") IsNot DBNull.Value Then
                ' The amount handler is detached while the stored discount is written. This stops
                ' OnDiscountTextChanged from clearing the percent box or running ApplyTaxLayout
                ' before the line items exist. Ticking the checkbox still runs OnDiscountToggled,
                ' which reveals the discount fields.
                RemoveHandler DiscountAllAmountTextBox.TextChanged, AddressOf OnDiscountTextChanged
                ApplyDiscountCheckBox.Checked = True
                DiscountAllAmountTextBox.Text = reader("DiscountAmt").ToString()
                AddHandler DiscountAllAmountTextBox.TextChanged, AddressOf OnDiscountTextChanged
            End If

            If reader("TotalAmount") IsNot DBNull.Value Then
                _totalAmount = CDec(reader("TotalAmount"))
            End If

            If reader("DocReference") IsNot DBNull.Value Then
                ReferenceCheckBox.Checked = True
                If reader("DocReferenceNo") IsNot DBNull.Value Then
                    ReferenceTextBox.Text = reader("DocReferenceNo").ToString()
                End If
            End If

            ' The shipping cess rate falls back to Defaults.DefaultDiscount whenever the column is
            ' null or empty.
            If reader("ShippingCessRate") IsNot DBNull.Value Then
                _shippingCessRate = reader("ShippingCessRate").ToString()
            End If
            If _shippingCessRate = String.Empty OrElse _shippingCessRate = "" Then _shippingCessRate = Defaults.DefaultDiscount

        End If
        ' The reader is closed before the next query. _sqlConnection stays open until after the
        ' items are filled, and is closed there.
        reader.Close()

        ' Rows flagged Deleted are skipped. Ordering by Id keeps the grid in the order the lines
        ' were saved.
        sql = "SELECT * from SaleOrderParticulars where OrderTranId = @Id and Deleted = 0 Order By Id ASC"
        Dim itemsData As New DataTable
        ' The items are read on their own connection, built from _connectionString, which the
        ' Using blocks dispose. The shared _sqlConnection is not used for this query.
        Using connection As New SqlCeConnection(_connectionString)
            Using command As New SqlCeCommand(sql, connection)
                command.Parameters.AddWithValue("@Id", CType(orderId, String))
                Using adapter As New SqlCeDataAdapter(command)
                    adapter.Fill(itemsData)
                End Using
            End Using
        End Using
        _sqlConnection.Close()

        ' rowIndex is the 1-based serial number put in the first column of each grid row.
        Dim rowIndex = 1

        Dim itemId = String.Empty
        Dim itemName = String.Empty
        Dim unit = String.Empty
        Dim qty = String.Empty
        Dim salePrice = String.Empty
        Dim discount = String.Empty
        Dim amount = String.Empty
        Dim cgstRate = String.Empty
        Dim sgstRate = String.Empty
        Dim igstRate = String.Empty
        Dim description = String.Empty
        Dim mrp = String.Empty
        Dim displayName = String.Empty
        Dim cessRate = String.Empty
        Dim uiUom = String.Empty
        Dim netPrice = String.Empty
        Dim uiQty = String.Empty

        For Each itemRow As DataRow In itemsData.Rows
            ' Each field is reset at the top of every iteration, so no value from the previous row
            ' can carry over.
            itemId = String.Empty
            itemName = String.Empty
            unit = String.Empty
            qty = String.Empty
            salePrice = String.Empty
            discount = String.Empty
            amount = String.Empty
            cgstRate = String.Empty
            sgstRate = String.Empty
            igstRate = String.Empty
            description = String.Empty
            mrp = String.Empty
            displayName = String.Empty
            cessRate = String.Empty
            uiUom = String.Empty
            uiQty = String.Empty

            itemId = itemRow("ItemId").ToString()
            itemName = itemRow("ItemName").ToString()
            unit = itemRow("Unit").ToString()
            qty = itemRow("Qty").ToString()
            salePrice = itemRow("SalePrice").ToString()
            discount = itemRow("Discount").ToString()
            amount = itemRow("Amount").ToString()
            cgstRate = itemRow("CGSTRate").ToString()
            sgstRate = itemRow("SGSTRate").ToString()
            igstRate = itemRow("IGSTRate").ToString()
            description = itemRow("Description").ToString()
            mrp = itemRow("MRP").ToString()
            cessRate = itemRow("CessRate").ToString()
            uiUom = itemRow("UIUoM").ToString()
            uiQty = itemRow("UIQty").ToString()

            ' The display unit and display quantity fall back to the stored Unit and Qty when
            ' their columns are null or empty. For example, UIUoM null with Unit "Box" gives uiUom
            ' "Box".
            If itemRow("UIUoM") Is DBNull.Value Then
                uiUom = unit
            ElseIf itemRow("UIUoM").ToString = "" Then
                uiUom = unit
            End If

            If itemRow("UIQty") Is DBNull.Value Then
                uiQty = qty
            ElseIf itemRow("UIQty").ToString = "" Then
                uiQty = qty
            End If

            ' The description is appended on a second line in two cases: barcodes are shown, or
            ' the item has description printing enabled. Otherwise only the name is shown. An
            ' empty description always gives the bare name.
            If description = "" Then
                displayName = itemName
            Else
                If Defaults.ShowBarcode = True Then
                    displayName = itemName + Environment.NewLine + description

                Else
                    If AppUtilities.IsPrintDescEnabled(itemId) = False Then
                        displayName = itemName
                    Else
                        displayName = itemName + Environment.NewLine + description
                    End If
                End If
            End If

            ' The net price applies the line's percent discount to the sale price and rounds to
            ' two places. For example, SalePrice 250 with Discount 10 gives 250 − 25 = 225.00. An
            ' empty or zero discount leaves the sale price unchanged.
            If discount = String.Empty OrElse Val(discount) = 0 Then
                netPrice = salePrice
            Else
                Dim discountedPrice As Decimal = Val(salePrice) * Val(discount) / 100
                discountedPrice = Val(salePrice) - discountedPrice
                netPrice = Decimal.Round(discountedPrice, 2)
            End If

            ' Values are positional, so their order must match the column order of ItemsTable.
            ' CInt and CType throw for an ItemId or SalePrice that is not numeric text, while Val
            ' turns an empty MRP into 0.
            ItemsTable.Rows.Add(rowIndex, CInt(itemId), itemName, unit, qty, CType(salePrice, Decimal), amount, cgstRate, sgstRate, igstRate, discount, description, displayName, String.Empty, CType(netPrice, Decimal), Val(mrp), String.Empty, cessRate, 0, uiUom, uiQty)

            rowIndex = rowIndex + 1

        Next

        ItemsGrid.DataSource = ItemsTable
        ItemsGrid.ClearSelection()

        ' These two calls run only after every row is in ItemsTable and the header values, such as
        ' _totalAmount and the discount fields, are set.
        GenerateInvoiceNumber(GstMode)
        ApplyTaxLayout()

    End Sub


    ''' <summary>
    ''' Opens the price-category dialog as modal. Only when it returns OK is the chosen category
    ''' stored and the link caption refreshed; cancelling keeps the previous category.
    ''' </summary>
    Private Sub OnPriceLevelLinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles PriceSelectLink.LinkClicked

        Dim categoryDialog As New SetPriceCategoryForm
        If categoryDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            _priceCategory = categoryDialog._selectedCategory
            ShowPriceLevelLabel()
        End If

    End Sub

    ''' <summary>
    ''' Maps _priceCategory 0, 1 and 2 to the three price-level names set on DashboardForm. Any
    ''' other value is shown like 0. A blank configured name falls back to a fixed caption, such as
    ''' "Sale Price 2" for category 1.
    ''' </summary>
    Private Sub ShowPriceLevelLabel()

        Select Case _priceCategory
            Case 0

                If My.Forms.DashboardForm.PriceLevel1Name = String.Empty Then
                    PriceSelectLink.Text = "General"
                Else
                    PriceSelectLink.Text = My.Forms.DashboardForm.PriceLevel1Name
                End If
            Case 1
                If My.Forms.DashboardForm.PriceLevel2Name = String.Empty Then
                    PriceSelectLink.Text = "Sale Price 2"
                Else
                    PriceSelectLink.Text = My.Forms.DashboardForm.PriceLevel2Name
                End If
            Case 2
                If My.Forms.DashboardForm.PriceLevel3Name = String.Empty Then
                    PriceSelectLink.Text = "Sale Price 3"
                Else
                    PriceSelectLink.Text = My.Forms.DashboardForm.PriceLevel3Name
                End If
            Case Else
                If My.Forms.DashboardForm.PriceLevel1Name = String.Empty Then
                    PriceSelectLink.Text = "General"
                Else
                    PriceSelectLink.Text = My.Forms.DashboardForm.PriceLevel1Name
                End If
        End Select

    End Sub

    '*** Check Expiry in Item Selection
    Private Sub UpdateExpiryLabel(sender As Object, e As System.EventArgs) Handles SerialNoTextBox.TextChanged
        ' The label is reset first, so an expiry from an earlier serial never stays on screen. The
        ' lookup runs only when Defaults.ShowUnitColumn is on and both the item and serial boxes
        ' are non-blank.
        _expiryDate = String.Empty
        ExpiryDateLabel.Visible = False
        If Defaults.ShowUnitColumn AndAlso (Trim(ItemTextBox.Text) <> "" And Trim(SerialNoTextBox.Text) <> "") Then
            ' The product id is found from the typed item name, then the serial's expiry is read
            ' for that product. An empty result hides the label; otherwise the date is shown as
            ' day, abbreviated month and two-digit year.
            _expiryDate = BillingData.GetSerialExpiryDate(BillingData.GetProductIdByName(Trim(ItemTextBox.Text)), Trim(SerialNoTextBox.Text))
            If _expiryDate <> String.Empty Then
                ExpiryDateLabel.Visible = True
                ExpiryDateLabel.Text = "Expiry : " + Format(CType(_expiryDate, Date), "dd-MMM-yy")
            Else
                ExpiryDateLabel.Visible = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills the guest name, address, state and GSTIN from an earlier sale invoice with the same
    ''' mobile number. The query has no ORDER BY, so when several invoices match, the query does not
    ''' decide which one's details are used. Fields whose column is null, and all fields when
    ''' nothing matches, keep their current text.
    ''' </summary>
    Private Sub LoadClientByMobile(mobileNo As String)
        _sqlConnection.Open()

        Dim clientSql = "Select ClientName, Address, ClientState, ClientGSTIN from SaleInvoices where MobileNo = @MobileNo"

        Dim clientCommand As SqlCeCommand = New SqlCeCommand(clientSql, _sqlConnection)
        clientCommand.Parameters.AddWithValue("MobileNo", CType(mobileNo, String))

        Dim clientReader As SqlCeDataReader = clientCommand.ExecuteReader()

        'Fill Data Collected from Database in Text Box and other Controls

        If clientReader.Read() Then
            If clientReader("ClientName") IsNot DBNull.Value Then
                ClientNameTextBox.Text = clientReader("ClientName").ToString()
            End If
            If clientReader("Address") IsNot DBNull.Value Then
                AddressTextBox.Text = clientReader("Address").ToString()
            End If
            If clientReader("ClientState") IsNot DBNull.Value Then
                StateComboBox.Text = clientReader("ClientState").ToString()
            End If
            If clientReader("ClientGSTIN") IsNot DBNull.Value Then
                ClientGstinTextBox.Text = clientReader("ClientGSTIN").ToString()
            End If
        End If
        clientReader.Close()
        _sqlConnection.Close()
    End Sub

    ''' <summary>
    ''' Every mode clears the transaction box and sets its caption. Only "Cash" disables it, because
    ''' cash has no reference number. Any mode not listed gets the generic "Txn. ID" caption with
    ''' the box enabled.
    ''' </summary>
    Private Sub OnPaymentModeChanged(sender As Object, e As System.EventArgs) Handles PaymentModeComboBox.SelectedIndexChanged

        Dim selectedMode = PaymentModeComboBox.SelectedItem
        If selectedMode = "Cash" Then
            TransactionIdLabel.Text = "Txn. ID"
            TransactionIdTextBox.Enabled = False
            TransactionIdTextBox.Text = ""
        ElseIf selectedMode = "Cheque" Then
            TransactionIdLabel.Text = "Cheq. No."
            TransactionIdTextBox.Enabled = True
            TransactionIdTextBox.Text = ""
        ElseIf selectedMode = "Card Payment" Then
            TransactionIdLabel.Text = "Last 5 Digit"
            TransactionIdTextBox.Enabled = True
            TransactionIdTextBox.Text = ""
        ElseIf selectedMode = "Mobile Wallet" Then
            TransactionIdLabel.Text = "Txn. ID"
            TransactionIdTextBox.Enabled = True
            TransactionIdTextBox.Text = ""
        ElseIf selectedMode = "Demand Draft" Then
            TransactionIdLabel.Text = "D.D. No."
            TransactionIdTextBox.Enabled = True
            TransactionIdTextBox.Text = ""
        ElseIf selectedMode = "Bank Transfer" Then
            TransactionIdLabel.Text = "Txn. ID"
            TransactionIdTextBox.Enabled = True
            TransactionIdTextBox.Text = ""
        Else
            TransactionIdLabel.Text = "Txn. ID"
            TransactionIdTextBox.Enabled = True
            TransactionIdTextBox.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Each edit to the amount paid recomputes the balance at once.
    ''' </summary>
    Private Sub OnRecalcRequested(sender As Object, e As System.EventArgs) Handles InvoiceAmountPaidTextBox.TextChanged
        RefreshBalance()
    End Sub
    ''' <summary>
    ''' When leaving the box, a value typed with a leading dot gets a leading zero, so ".5" becomes
    ''' "0.5". Values that evaluate to zero, such as "." or ".0", are left as typed.
    ''' </summary>
    Private Sub NormalizeLeadingDotOne(sender As Object, e As System.EventArgs) Handles ProductDiscountTextBox.Leave
        If Val(ProductDiscountTextBox.Text) > 0 Then
            If Trim(ProductDiscountTextBox.Text).StartsWith(".") Then
                ProductDiscountTextBox.Text = "0" + Trim(ProductDiscountTextBox.Text)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Same leading-zero step as the product discount box, applied to the cess rate when focus
    ''' leaves it.
    ''' </summary>
    Private Sub CessComboBox_Leave(sender As Object, e As System.EventArgs) Handles CessComboBox.Leave
        If Val(CessComboBox.Text) > 0 Then
            If Trim(CessComboBox.Text).StartsWith(".") Then
                CessComboBox.Text = "0" + Trim(CessComboBox.Text)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Accepts digits, control keys such as Backspace, and a single dot, and limits digits after
    ''' the dot to two. With "12.34" and the caret after the dot, Length 5 minus IndexOf 2 is 3, so
    ''' a further digit is refused. With "12.3" the difference is 2, so one more digit is allowed.
    ''' Digits typed before the dot are not limited.
    ''' </summary>
    Private Sub CessComboBox_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles CessComboBox.KeyPress
        If Char.IsNumber(e.KeyChar) = False AndAlso Char.IsControl(e.KeyChar) = False _
                               AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Exit Sub
        End If
        If CessComboBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If
        If CessComboBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) = True Then
            If CessComboBox.SelectionStart > CessComboBox.Text.IndexOf(".") Then
                If CessComboBox.Text.Length - CessComboBox.Text.IndexOf(".") = 3 Then e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' The percent and amount boxes are mutually exclusive: whichever one has focus clears the
    ''' other. The focus test stops the clear from bouncing back, because the other box's handler
    ''' sees itself unfocused.
    ''' </summary>
    Private Sub OnPercentChanged(sender As Object, e As System.EventArgs) Handles DiscountAllTextBox.TextChanged
        If DiscountAllTextBox.Focused = True Then DiscountAllAmountTextBox.Text = ""
        If CurrentTotal > 0 Then
            ' A value over 100, for example "150", becomes "100", and the caret is moved to the
            ' end. Writing Text raises TextChanged again, but the second pass sees 100 and does
            ' not clamp. Nothing is recalculated while CurrentTotal is zero or less.
            If Val(DiscountAllTextBox.Text) > 100 Then
                DiscountAllTextBox.Text = "100"
                DiscountAllTextBox.Select(DiscountAllTextBox.Text.Length, 0)
            End If
            ApplyTaxLayout()
        End If
    End Sub

    ''' <summary>
    ''' Same keystroke rule as the cess box: digits, control keys and one dot, with at most two
    ''' decimal places after the caret reaches the dot.
    ''' </summary>
    Private Sub OnPercentKeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles DiscountAllTextBox.KeyPress
        If Char.IsNumber(e.KeyChar) = False AndAlso Char.IsControl(e.KeyChar) = False _
                               AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Exit Sub
        End If

        If DiscountAllTextBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If

        If DiscountAllTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) = True Then
            If DiscountAllTextBox.SelectionStart > DiscountAllTextBox.Text.IndexOf(".") Then
                If DiscountAllTextBox.Text.Length - DiscountAllTextBox.Text.IndexOf(".") = 3 Then e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows or hides the whole discount group. Unchecking also clears both fields, and each clear
    ''' raises that box's TextChanged handler, which recalculates without a discount when a total
    ''' exists. Checking puts focus in the percent box.
    ''' </summary>
    Private Sub OnDiscountToggled(sender As Object, e As System.EventArgs) Handles ApplyDiscountCheckBox.CheckedChanged
        If ApplyDiscountCheckBox.Checked = True Then
            DiscountAllTextBox.Visible = True
            DiscountPercentSignLabel.Visible = True
            DiscountOrLabel.Visible = True
            DiscountAllAmountTextBox.Visible = True
            DiscountAllSignLabel.Visible = True
            DiscountPercentLabel.Visible = True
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
            DiscountPercentLabel.Visible = False
            DiscountAmountLabel.Visible = False

        End If
    End Sub
    ''' <summary>
    ''' The shipping amount is stored whatever the checkbox state, but taxes are laid out again only
    ''' while shipping is ticked.
    ''' </summary>
    Private Sub ShippingTaxComboBox_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles ShippingTaxComboBox.SelectedIndexChanged
        ShippingAmount = Val(ShippingAmountTextBox.Text)
        If ShippingCheckBox.Checked = True Then ApplyTaxLayout()
    End Sub

    ''' <summary>
    ''' Typed rates above 100 are clamped to "100", with the caret moved to the end. As with the
    ''' discount percent, the re-raised TextChanged stops at 100.
    ''' </summary>
    Private Sub OnShippingTaxRateChanged(sender As Object, e As System.EventArgs) Handles ShippingTaxComboBox.TextChanged

        ShippingAmount = Val(ShippingAmountTextBox.Text)
        If Val(ShippingTaxComboBox.Text) > 100 Then
            ShippingTaxComboBox.Text = "100"
            ShippingTaxComboBox.Select(ShippingTaxComboBox.Text.Length, 0)
        End If
        If ShippingCheckBox.Checked = True Then ApplyTaxLayout()
    End Sub

    ''' <summary>
    ''' Same decimal keystroke filter, with two decimal places, used for the shipping tax rate.
    ''' </summary>
    Private Sub OnShippingTaxKeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles ShippingTaxComboBox.KeyPress
        If Char.IsNumber(e.KeyChar) = False AndAlso Char.IsControl(e.KeyChar) = False _
                               AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Exit Sub
        End If

        If ShippingTaxComboBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If

        If ShippingTaxComboBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) = True Then
            If ShippingTaxComboBox.SelectionStart > ShippingTaxComboBox.Text.IndexOf(".") Then
                If ShippingTaxComboBox.Text.Length - ShippingTaxComboBox.Text.IndexOf(".") = 3 Then e.Handled = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' A cess rate above 999 is reset to "0", not clamped, so typing "1000" leaves "0". The
    ''' re-raised TextChanged sees 0 and does nothing.
    ''' </summary>
    Private Sub CessComboBox_TextChanged(sender As Object, e As System.EventArgs) Handles CessComboBox.TextChanged
        If Val(CessComboBox.Text) > 999 Then
            CessComboBox.Text = "0"
            CessComboBox.Select(CessComboBox.Text.Length, 0)
        End If

    End Sub

    ''' <summary>
    ''' Typing an amount clears the percent box, the other half of the mutual exclusion in
    ''' OnPercentChanged. Layout runs only once a total exists.
    ''' </summary>
    Private Sub OnDiscountTextChanged(sender As Object, e As System.EventArgs) Handles DiscountAllAmountTextBox.TextChanged
        If DiscountAllAmountTextBox.Focused = True Then DiscountAllTextBox.Text = ""
        If CurrentTotal > 0 Then ApplyTaxLayout()

    End Sub
    ''' <summary>
    ''' Clicking the barcode label puts the caret in the code box.
    ''' </summary>
    Private Sub FocusNextControl(sender As Object, e As System.EventArgs) Handles BarcodeLabel.Click

        CodeTextBox.Focus()
    End Sub

    ''' <summary>
    ''' Same decimal keystroke filter, with two decimal places, used for the flat discount amount.
    ''' </summary>
    Private Sub OnDiscountKeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles DiscountAllAmountTextBox.KeyPress
        If Char.IsNumber(e.KeyChar) = False AndAlso Char.IsControl(e.KeyChar) = False _
                               AndAlso e.KeyChar <> "." Then
            e.Handled = True
            Exit Sub
        End If

        If DiscountAllAmountTextBox.Text.Contains(".") And e.KeyChar = "." Then
            e.Handled = True
        End If

        If DiscountAllAmountTextBox.Text.Contains(".") AndAlso Char.IsNumber(e.KeyChar) = True Then
            If DiscountAllAmountTextBox.SelectionStart > DiscountAllAmountTextBox.Text.IndexOf(".") Then
                If DiscountAllAmountTextBox.Text.Length - DiscountAllAmountTextBox.Text.IndexOf(".") = 3 Then e.Handled = True
            End If
        End If
    End Sub

    '*** Show Suggestion List Based on Text Input
    Private Sub LoadProductNames()
        '** Get Item List
        _activeItems = BillingData.LoadLookupTable("activeitem")
        ' _hasProducts is only ever set true here. The search handler shows suggestions only when
        ' it is set.
        If _activeItems.Rows.Count > 0 Then _hasProducts = True

        '** Get Items into Dictionary Collection
        For Each productRow As DataRow In _activeItems.Rows

            ' Each entry is keyed by the product name as shown and holds the lowercase name. The
            ' search then compares lowercase text without lowering every name on each keystroke.
            LookupCache.Add(productRow("ProductName").ToString(), productRow("ProductName").ToString.ToLower)
        Next
    End Sub

    ''' <summary>
    ''' Any typing clears IsLookupSuspended and IsScanPending. It then rebuilds the list from names
    ''' whose lowercase form contains the trimmed, lowercased text, so "sug" matches "Brown Sugar".
    ''' </summary>
    Private Sub OnItemSearchTextChanged(sender As Object, e As System.EventArgs) Handles ItemTextBox.TextChanged
        IsLookupSuspended = False
        IsScanPending = False
        If ((Trim(ItemTextBox.Text)).Count > 0) Then
            ItemList.Items.Clear()
            If _hasProducts = True Then
                Dim searchText As String = Trim(ItemTextBox.Text).ToLower
                ItemList.BeginUpdate()
                For Each entry In LookupCache
                    If entry.Value.Contains(searchText) Then
                        ItemList.Items.Add(entry.Key)
                    End If
                Next
                ItemList.EndUpdate()
                ' Each match adds 20 pixels of height, so three matches give 60 and nine give 180.
                ' Ten or more use a fixed 145.
                If ItemList.Items.Count > 0 Then
                    If ItemList.Items.Count < 10 Then
                        ItemList.Height = 20 * ItemList.Items.Count
                    Else
                        ItemList.Height = 145
                    End If
                    ItemList.Visible = True
                    ' Setting _isDirty lets focus move from the text box into the list without
                    ' OnSuggestionListLeave hiding it.
                    _isDirty = True
                Else
                    ItemList.Visible = False
                End If
            End If
        Else
            ' Blank or whitespace-only text hides and empties the list.
            HideSuggestions()

        End If
    End Sub

    Private Sub HideSuggestions()
        ItemList.Visible = False
        ItemList.Items.Clear()
    End Sub

    Private Sub OnItemSearchKeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles ItemTextBox.KeyDown

        ' Tab reaches KeyDown only when OnItemPreviewKeyDown marked it an input key. It moves on
        ' to the unit combo and drops the suggestions.
        If e.KeyCode = Keys.Tab Then
            UomComboBox.Focus()
            HideSuggestions()
            e.Handled = True
            Exit Sub
        End If

        ' Down or Page Down goes into a visible list at its first entry. When the list is hidden,
        ' it is filled with every cached name, without filtering, and the first is selected. The
        ' list stays hidden if the cache is empty.
        If e.KeyCode = Keys.Next OrElse e.KeyCode = Keys.Down Then
            If ItemList.Visible = True Then
                ItemList.SelectedIndex = 0
                _isDirty = True
                ItemList.Focus()
                e.Handled = True
                Exit Sub
            End If
            ' Items are appended without clearing first; the list holds no entries at this point
            ' only if HideSuggestions or a text change emptied it earlier.
            If LookupCache.Count > 0 Then ItemList.Visible = True
            ItemList.BeginUpdate()
            For Each entry In LookupCache
                ItemList.Items.Add(entry.Key)
            Next
            ItemList.EndUpdate()
            If ItemList.Items.Count > 0 Then
                If ItemList.Items.Count < 10 Then
                    ItemList.Height = 20 * ItemList.Items.Count
                Else
                    ItemList.Height = 145
                End If
                ItemList.SelectedIndex = 0
                _isDirty = True
                ItemList.Focus()
            End If
            e.Handled = True
        End If

        ' Up or Page Up mirrors the Down handling but selects the last entry, so the user can
        ' start from the end of the list.
        If e.KeyCode = Keys.Prior OrElse e.KeyCode = Keys.Up Then
            If ItemList.Visible = True Then
                ItemList.SelectedIndex = ItemList.Items.Count - 1
                _isDirty = True
                ItemList.Focus()
                e.Handled = True
                Exit Sub
            End If
            If LookupCache.Count > 0 Then ItemList.Visible = True
            ItemList.BeginUpdate()
            For Each entry In LookupCache
                ItemList.Items.Add(entry.Key)
            Next
            ItemList.EndUpdate()
            If ItemList.Items.Count > 0 Then
                If ItemList.Items.Count < 10 Then
                    ItemList.Height = 20 * ItemList.Items.Count
                Else
                    ItemList.Height = 145
                End If
                ItemList.SelectedIndex = ItemList.Items.Count - 1
                _isDirty = True
                ItemList.Focus()
            End If
            e.Handled = True
        End If


    End Sub

    ''' <summary>
    ''' Enter accepts the highlighted name. Writing ItemTextBox.Text raises the search handler,
    ''' which rebuilds the list, so HideSuggestions runs after ProcessEnteredCode to clear it again.
    ''' Escape closes the list and keeps the typed text.
    ''' </summary>
    Private Sub OnSuggestionKeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles ItemList.KeyDown
        If e.KeyCode = Keys.Enter Then
            ItemTextBox.Text = CType(ItemList.SelectedItem, String)
            UomComboBox.Focus()
            ProcessEnteredCode()
            HideSuggestions()
            e.Handled = True
        ElseIf e.KeyCode = Keys.Escape Then
            HideSuggestions()
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' A click accepts the selection only when the list has entries and one is selected, so a click
    ''' on an empty area does nothing. Here ProcessEnteredCode runs before focus moves to the unit
    ''' combo, the reverse of the Enter path.
    ''' </summary>
    Private Sub OnSuggestionMouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles ItemList.MouseClick
        If (ItemList.Items.Count > 0 And ItemList.SelectedIndex > -1) Then
            ItemTextBox.Text = ItemList.SelectedItem
            ProcessEnteredCode()
            UomComboBox.Focus()
            HideSuggestions()
        End If
    End Sub
    ''' <summary>
    ''' A leave right after the list was opened only consumes the _isDirty flag, so moving into the
    ''' list keeps it visible. Any later leave hides it.
    ''' </summary>
    Private Sub OnSuggestionListLeave(sender As Object, e As System.EventArgs) Handles ItemTextBox.Leave
        If _isDirty = True Then
            _isDirty = False
        Else
            HideSuggestions()
        End If
    End Sub
    ''' <summary>
    ''' Tab inside the list accepts the selection like Enter. Setting IsInputKey delivers Tab to the
    ''' list as a key instead of letting the form move focus on its own.
    ''' </summary>
    Private Sub OnSuggestionPreviewKeyDown(sender As Object, e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles ItemList.PreviewKeyDown
        If e.KeyData = Keys.Tab Then
            ItemTextBox.Text = CType(ItemList.SelectedItem, String)
            ProcessEnteredCode()
            UomComboBox.Focus()
            HideSuggestions()
            e.IsInputKey = True
        End If
    End Sub


    ''' <summary>
    ''' While IsLookupSuspended is false, Tab in the item box processes the typed text and moves to
    ''' the unit combo. IsInputKey makes the same Tab also reach OnItemSearchKeyDown. When the flag
    ''' is set, Tab is left to normal focus movement.
    ''' </summary>
    Private Sub OnItemPreviewKeyDown(sender As Object, e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles ItemTextBox.PreviewKeyDown
        If IsLookupSuspended = False Then
            If e.KeyData = Keys.Tab Then
                ProcessEnteredCode()
                UomComboBox.Focus()
                HideSuggestions()
                e.IsInputKey = True
            End If
        End If
    End Sub

End Class
